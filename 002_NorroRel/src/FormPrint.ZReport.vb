' Builds a sales summary for a date range or for the unposted period, optionally for one cashier,
' and shows it as a Crystal report in the form's viewer. Print_ZReport runs many aggregate SQL
' queries on the main connection, each ending with the same report-type, date and cashier filter.
' It keeps scalar totals in local Double variables, which become report parameters. Payment-type
' lines, payment-category totals and group quantities go to the scratch PRINT table on conn_temp,
' told apart by FIELD20 values 1, 3 and 2, and stock-opname notes go to PIUTANG_TEMPORARY. Both
' scratch tables are emptied first, and the shared query field is rebuilt before every SQLCommand
' call, so the blocks must keep their build-then-run order.
Imports ADODB
Imports System.Data.SqlClient

Partial Public Class FormPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' tp "X" or "Y" selects every unposted transaction (STATUSPOSTING = 0) and ignores dari and
    ''' sampai. Any other tp selects posted transactions dated dari through sampai inclusive. kasir
    ''' is an employee name, and an empty string means all cashiers. The result is not returned: it
    ''' is the report assigned to CrystalReportViewer at the end, plus the rows left in the scratch
    ''' tables.
    ''' </summary>
    Sub Print_ZReport(ByVal dari As Date, ByVal sampai As Date, ByVal tp As String, ByVal kasir As String)

        ' rs holds each top-level result and is replaced by every SQLCommand call that targets it,
        ' so a loop over rs must not run another top-level query into rs before it finishes.
        Dim rs As New ADODB.Recordset
        ' rs1 serves the nested lookups (charge, counts, existing PRINT rows) made while a loop is
        ' still walking rs.
        Dim rs1 As New ADODB.Recordset
        ' rsP receives the scratch-table reads made near the end, after PRINT and
        ' PIUTANG_TEMPORARY have been filled.
        Dim rsP As New ADODB.Recordset
        ' The default cursor comes back only at the last line of the method; there is no Try
        ' block, so an exception on the way leaves the wait cursor showing.
        Me.Cursor = Cursors.WaitCursor
        ' These readers belong to the open-item loops further down, where rsS walks item lines on
        ' one SqlConnection and rsn reads parent lookups on the other.
        Dim rsS As SqlDataReader = Nothing
        Dim rsn As SqlDataReader = Nothing
        ' Both scratch tables must be emptied before anything is written, because later blocks
        ' look up existing PRINT rows and add to them; leftover rows from an earlier run would be
        ' summed into this report.
        conn_temp.Execute("DELETE FROM PRINT")
        conn_temp.Execute("DELETE FROM PIUTANG_TEMPORARY")
        ' Each name without the Rp suffix is a quantity or count, and its Rp partner is the money
        ' amount. As uninitialised locals they start at 0, so a query that yields nothing leaves
        ' that figure at 0 on the report.
        Dim itemsales, itemsalesRp, pendingsales, pendingsalesRp, refundsales, refundsalesRp, itemdisc, itemdiscRp, itemvoucher, itemvoucherRp, billdisc, billdiscRp, focitems, focitemsRp, focbill, focbillRp As Double
        Dim totalsales, dinein, dineinRp, takeaway, takeawayRp, tax, service As Double
        Dim totalncovers, totalavgcovers As Double
        ' Makes a value fit inside a single-quoted SQL literal by doubling every apostrophe;
        ' concatenating with "" first turns Nothing into an empty string. Example: O'Neil becomes
        ' O''Neil.
        Dim sqlText As Func(Of Object, String) = Function(v As Object) CStr(v & "").Replace("'", "''")
        Dim nokasir As String = ""
        ' The cashier name is turned into its KARYAWAN id by Cari_ID and escaped. When kasir is
        ' empty, nokasir stays empty and every query below leaves out the KASIR_ID clause.
        If kasir <> "" Then
            nokasir = sqlText(Cari_ID(conn, "KARYAWAN", "NAMA", kasir))
        End If

        ' Unlike the other totals, these two are reset to zero explicitly before use.
        totalncovers = 0 : totalavgcovers = 0

        ' Covers are the sum of JUMLAHORANG over completed transactions (STATUSSELESAI = 1). The
        ' posting/date and cashier clauses appended below recur, with small variations, on almost
        ' every later query.
        query = "SELECT  SUM(JUMLAHORANG) FROM TRANSAKSI  WHERE STATUSSELESAI = 1 "
        ' For X or Y only unposted transactions count, whatever their date. For any other tp only
        ' posted transactions whose tanggalout date lies between dari and sampai count.
        If (tp = "X" Or tp = "Y") Then
            query = query + "AND STATUSPOSTING = 0 "
        Else
            ' CONVERT style 20 writes tanggalout as yyyy-mm-dd hh:mi:ss, and VARCHAR(10) keeps
            ' only yyyy-mm-dd, so the whole sampai day is included: a bill closed at 23:59 on
            ' sampai passes the "<=" test. The test compares text, so it relies on Format_Date
            ' producing the same yyyy-mm-dd shape. Me.query and query are the same field.
            Me.query = query + "AND STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        ' An aggregate query without GROUP BY returns exactly one row even when nothing matches,
        ' with NULL sums, so the EOF test is a guard and IA receives the possibly NULL value.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            totalncovers = IA(rs.Fields(0).Value)

        End If


        ' Regular item lines give the quantity and gross value (JUMLAH*HARGA, before any discount)
        ' of priced lines; HARGA <> 0 leaves zero-price lines out of item sales.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            itemsales = IA(rs.Fields(0).Value)
            itemsalesRp = IA(rs.Fields(1).Value)
        End If

        ' Package lines add their full value to itemsalesRp, but their quantity is taken only from
        ' STATUSMAIN = 1 rows in the next query. Example: a main row of 1 × 30,000 with two
        ' component rows of 1 × 5,000 adds 40,000 to itemsalesRp and 1 to itemsales.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            ' Only the amount column is used here; this query's quantity would count every
            ' component row.
            itemsalesRp = itemsalesRp + IA(rs.Fields(1).Value)
        End If

        ' Same package join limited to STATUSMAIN = 1, so each package is counted once by its main
        ' row.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND STATUSMAIN = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            itemsales = itemsales + IA(rs.Fields(0).Value)
        End If

        ' Pending sales are open transactions (STATUSSELESAI = 0). There is no posting clause
        ' here: for tp "Z" the date range applies, and for every other tp all open transactions
        ' are counted regardless of date.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 0 AND HARGA <> 0 "
        If tp = "Z" Then
            Me.query = query + "AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            pendingsales = IA(rs.Fields(0).Value)
            pendingsalesRp = IA(rs.Fields(1).Value)
        End If


        ' Both quantity and value of open package lines are added here, with no STATUSMAIN split
        ' as used for completed sales.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 0 AND HARGA <> 0 "
        If tp = "Z" Then
            Me.query = query + "AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            pendingsales = pendingsales + IA(rs.Fields(0).Value)
            pendingsalesRp = pendingsalesRp + IA(rs.Fields(1).Value)
        End If

        ' Refunds are completed lines with negative JUMLAH. Negating the sums makes them positive:
        ' one refund line of -2 at 15,000 gives SUM(JUMLAH) = -2 and SUM(JUMLAH*HARGA) = -30,000,
        ' stored as 2 and 30,000.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND JUMLAH < 0 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            refundsales = IA(rs.Fields(0).Value) * -1
            refundsalesRp = IA(rs.Fields(1).Value) * -1
        End If

        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND JUMLAH < 0 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            ' Package refunds are added to the regular ones, negated the same way.
            refundsales = refundsales + (IA(rs.Fields(0).Value) * -1)
            refundsalesRp = refundsalesRp + (IA(rs.Fields(1).Value) * -1)
        End If

        ' Tax and service for non-FOC lines apply line discount DISKON and bill discount DISCOUNT
        ' in sequence. Example: 2 × 50,000 with DISKON 10, DISCOUNT 0, SERVICE 5, PPN1 10 gives a
        ' base of 90,000, service 90,000 × 0.05 = 4,500 and tax 90,000 × 1.05 × 0.10 = 9,450. Tax
        ' is therefore charged on the price including service.
        query = "SELECT SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(1+(SERVICE/100))*(PPN1/100)) , SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(SERVICE/100)) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            tax = IA(rs.Fields(0).Value)
            service = IA(rs.Fields(1).Value)
        End If

        ' The same tax and service formula over package lines, added to the regular-line totals.
        query = "SELECT SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(1+(SERVICE/100))*(PPN1/100)) , SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(SERVICE/100)) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            tax = tax + IA(rs.Fields(0).Value)
            service = service + IA(rs.Fields(1).Value)
        End If

        ' Item discount counts only lines that have a line discount and no bill discount. Its
        ' value is gross × DISKON/100: 4 × 25,000 at DISKON 20 gives quantity 4 and 20,000. A line
        ' carrying both discounts is counted under bill discount instead.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISKON/100))) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND DISKON <> 0 AND DISCOUNT = 0 AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            itemdisc = IA(rs.Fields(0).Value)
            itemdiscRp = IA(rs.Fields(1).Value)
        End If

        ' Package lines under the same item-discount rule are added to the regular-line figures.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISKON/100))) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND DISKON <> 0 AND DISCOUNT = 0 AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            itemdisc = itemdisc + IA(rs.Fields(0).Value)
            itemdiscRp = itemdiscRp + IA(rs.Fields(1).Value)
        End If

        ' Bill discount takes every non-FOC line with DISCOUNT <> 0 and values it on the gross
        ' price, not on the price after item discount. Example: 1 × 100,000 with DISKON 10 and
        ' DISCOUNT 5 gives 5,000 here and nothing under item discount.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISCOUNT/100))) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND (DISCOUNT <> 0) AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            billdisc = IA(rs.Fields(0).Value)
            billdiscRp = IA(rs.Fields(1).Value)
        End If

        ' For package lines the bill-discount amount takes every row, and the quantity is taken
        ' from STATUSMAIN = 1 rows in the next query.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISCOUNT/100))) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND (DISCOUNT <> 0) AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            billdiscRp = billdiscRp + IA(rs.Fields(1).Value)
        End If

        ' STATUSMAIN = 1 keeps each discounted package to one counted unit per main row; only the
        ' quantity column is used.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISCOUNT/100))) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND (DISCOUNT <> 0) AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND STATUSMAIN = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            billdisc = billdisc + IA(rs.Fields(0).Value)
        End If

        ' FOC items are completed lines with STATUSFOC = 1, valued at full gross price.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 1 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            focitems = IA(rs.Fields(0).Value)
            focitemsRp = IA(rs.Fields(1).Value)
        End If

        ' Package FOC lines add their full value; their quantity comes from STATUSMAIN = 1 rows in
        ' the next query, as for item sales.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 1 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            focitemsRp = focitemsRp + IA(rs.Fields(1).Value)
        End If

        ' Only the quantity of main package rows is taken, so each free package counts once.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 1 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND STATUSMAIN = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            focitems = focitems + IA(rs.Fields(0).Value)
        End If

        ' Total sales sums the TOTAL column of the transaction header rather than rebuilding it
        ' from lines; TRANSAKSI_ID <> '' leaves out rows with a blank id.
        query = "SELECT SUM(TOTAL) FROM TRANSAKSI T WHERE TRANSAKSI_ID <> '' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            totalsales = IA(rs.Fields(0).Value)
        End If

        ' COUNT(*) counts transactions, not lines. Together with the STATUSDINEIN = 0 query below,
        ' this covers every completed transaction whose flag is 0 or 1.
        query = "SELECT COUNT(*), SUM(TOTAL) FROM TRANSAKSI T WHERE STATUSDINEIN = 1 AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            dinein = IA(rs.Fields(0).Value)
            dineinRp = IA(rs.Fields(1).Value)
        End If

        ' Transactions with STATUSDINEIN = 0 are reported as take away, with their count and
        ' summed TOTAL.
        query = "SELECT COUNT(*), SUM(TOTAL) FROM TRANSAKSI T WHERE STATUSDINEIN = 0 AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            takeaway = IA(rs.Fields(0).Value)
            takeawayRp = IA(rs.Fields(1).Value)
        End If


        ' charge is set per payment type and reset for each row in the second payment pass.
        Dim charge As Double
        ' Payments whose type text contains LEDGER anywhere become the focBill count (payment
        ' rows) and focBillRp amount. Putting T.STATUSSELESAI in the WHERE clause of a LEFT JOIN
        ' drops payments that have no matching transaction, because their NULL status fails the
        ' test.
        query = "SELECT COUNT(*), SUM(PEMBAYARAN.JUMLAHBAYAR) FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE TIPEPEMBAYARAN LIKE '%LEDGER%' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            focbill = IA(rs.Fields(0).Value)
            focbillRp = IA(rs.Fields(1).Value)
        End If

        ' First pass over payment types whose first three characters are not FOC. Grouping and
        ' ordering by type gives one row per type, with BAYAR as that type's summed payments.
        query = "SELECT PEMBAYARAN.TIPEPEMBAYARAN, SUM(PEMBAYARAN.JUMLAHBAYAR) BAYAR FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE T.STATUSSELESAI = 1 AND SUBSTRING(PEMBAYARAN.TIPEPEMBAYARAN,1,3) <> 'FOC' "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        query = query + "GROUP BY PEMBAYARAN.TIPEPEMBAYARAN ORDER BY PEMBAYARAN.TIPEPEMBAYARAN "

        SQLCommand(conn, rs, query)
        Dim count As Double
        Dim chargeperc, chargerp As Double
        ' A type missing from TIPEPEMBAYARAN leaves chargerp at 0 and is written here. A type with
        ' zero charge becomes a FIELD20 = 1 row whose FIELD15 is chargeperc, always 0 in this
        ' loop, and whose FIELD16 is BAYAR. A type with any other charge is skipped here.
        While Not rs.EOF
            chargeperc = 0 : chargerp = 0
            query = "SELECT CHARGE FROM TIPEPEMBAYARAN WHERE TIPEPEMBAYARAN = '" & sqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "' "
            SQLCommand(conn, rs1, query)
            If Not rs1.EOF Then
                chargerp = IA(rs1.Fields("CHARGE").Value)
            End If

            ' Only zero-charge types are written in this pass; types with a positive charge are
            ' written in the next pass.
            If chargerp = 0 Then
                query = "INSERT INTO PRINT (FIELD01, FIELD15,FIELD16, FIELD20) " & _
                           "VALUES ('" & sqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "'," & chargeperc & "," & IA(rs.Fields("BAYAR").Value) & ",1)"

                conn_temp.Execute(query)
            End If
            ' Move(1) advances the ADODB recordset one row; without it the While loop would never
            ' reach EOF.
            rs.Move(1)
        End While
        ' Second pass over the same grouped result. This time only types whose CHARGE is above
        ' zero are written, so a type with a negative CHARGE appears in neither pass.
        query = "SELECT PEMBAYARAN.TIPEPEMBAYARAN, SUM(PEMBAYARAN.JUMLAHBAYAR) BAYAR FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE T.STATUSSELESAI = 1 AND SUBSTRING(PEMBAYARAN.TIPEPEMBAYARAN,1,3) <> 'FOC' "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        query = query + "GROUP BY PEMBAYARAN.TIPEPEMBAYARAN ORDER BY PEMBAYARAN.TIPEPEMBAYARAN "

        SQLCommand(conn, rs, query)
        While Not rs.EOF
            count = 0 : charge = 0
            query = "SELECT CHARGE FROM TIPEPEMBAYARAN WHERE TIPEPEMBAYARAN = '" & sqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "' "

            SQLCommand(conn, rs1, query)
            If Not rs1.EOF Then
                charge = IA(rs1.Fields("CHARGE").Value)
            End If

            ' Charged types get a real count of payments and also feed the itemVoucher totals.
            ' Example: two charged types with 3 and 5 payments totalling 150,000 and 400,000 add 8
            ' to itemvoucher and 550,000 to itemvoucherRp.
            If charge > 0 Then
                ' Counts distinct payment rows with a positive amount for this type. GROUP BY on
                ' the single filtered type yields one row or none, so a type with no positive
                ' payments keeps count 0.
                query = "SELECT COUNT(DISTINCT PEMBAYARAN.PEMBAYARAN_ID) FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE T.STATUSSELESAI = 1 AND PEMBAYARAN.JUMLAHBAYAR >0 AND TIPEPEMBAYARAN = '" & sqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "' "
                If tp = "X" Or tp = "Y" Then
                    query = query + "AND T.STATUSPOSTING = 0 "
                Else
                    Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
                End If
                If nokasir <> "" Then
                    query = query + "AND KASIR_ID = '" & nokasir & "' "
                End If
                query = query + "GROUP BY TIPEPEMBAYARAN ORDER BY TIPEPEMBAYARAN "
                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    count = IA(rs1.Fields(0).Value)
                End If
                ' The row for a charged type has the same FIELD20 = 1 layout as the zero-charge
                ' rows, but carries the real count in FIELD15.
                query = "INSERT INTO PRINT (FIELD01, FIELD15,FIELD16, FIELD20) " & _
                           "VALUES ('" & sqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "'," & count & "," & IA(rs.Fields("BAYAR").Value) & ",1)"

                conn_temp.Execute(query)

                itemvoucher = itemvoucher + count
                itemvoucherRp = itemvoucherRp + IA(rs.Fields("BAYAR").Value)
            End If
            rs.Move(1)
        End While

        'foc mpos 
        query = "SELECT PEMBAYARAN.TIPEPEMBAYARAN, SUM(PEMBAYARAN.JUMLAHBAYAR) BAYAR FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE T.STATUSSELESAI = 1 AND SUBSTRING(PEMBAYARAN.TIPEPEMBAYARAN,1,3) = 'FOC' "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        query = query + "GROUP BY PEMBAYARAN.TIPEPEMBAYARAN ORDER BY PEMBAYARAN.TIPEPEMBAYARAN "

        ' Third pass over types starting with FOC. Each one becomes a FIELD20 = 1 row whose amount
        ' is its payments plus the value of lines on bills paid with a zero amount.
        SQLCommand(conn, rs, query)
        Dim countfoc, FOCBAYAR As Double
        While Not rs.EOF
            countfoc = 0
            FOCBAYAR = IA(rs.Fields("BAYAR").Value)

            ' This count takes every distinct payment row of the type, zero amounts included,
            ' unlike the charged pass, which required JUMLAHBAYAR > 0.
            query = "SELECT COUNT(DISTINCT PEMBAYARAN.PEMBAYARAN_ID) FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE T.STATUSSELESAI = 1 AND TIPEPEMBAYARAN = '" & sqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "' "
            If tp = "X" Or tp = "Y" Then
                query = query + "AND T.STATUSPOSTING = 0 "
            Else
                Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
            End If
            If nokasir <> "" Then
                query = query + "AND KASIR_ID = '" & nokasir & "' "
            End If
            query = query + "GROUP BY TIPEPEMBAYARAN ORDER BY TIPEPEMBAYARAN "
            SQLCommand(conn, rs1, query)
            If Not rs1.EOF Then
                countfoc = IA(rs1.Fields(0).Value)
            End If

            ' Only the exact type "FOC" also counts completed transactions that have no payment
            ' row at all. The LEFT JOIN leaves pembayaran.transaksi_id NULL and ISNULL turns it
            ' into ''. This count applies the posting/date filter but not the cashier filter.
            If rs.Fields("TIPEPEMBAYARAN").Value = "FOC" Then
                query = "select count(transaksi.transaksi_id) from transaksi left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id where isnull(pembayaran.transaksi_id,'') = '' and statusselesai = 1 "
                If tp = "X" Or tp = "Y" Then
                    query = query + "AND STATUSPOSTING = 0 "
                Else
                    Me.query = query + "AND STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
                End If
                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    countfoc = countfoc + IA(rs1.Fields(0).Value)
                End If

            End If

            'notfoc

            query = "select sum((jumlah * harga) * (1 - (diskon / 100))) from transaksidetail left join transaksi on transaksidetail.transaksi_id = transaksi.transaksi_id left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id where transaksi.statusselesai = 1 AND TIPEPEMBAYARAN = '" & sqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "' " & _
                    "and pembayaran.jumlahbayar = 0 "
            ' Adds the line value after item discount (before bill discount) of bills paid by this
            ' type with a zero payment amount. Example: 3 × 20,000 at DISKON 10 adds 54,000.
            ' Neither this query nor the package one below applies the cashier filter.
            If tp = "X" Or tp = "Y" Then
                query = query + "AND transaksi.STATUSPOSTING = 0 "
            Else
                Me.query = query + "AND transaksi.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
            End If

            SQLCommand(conn, rs1, query)
            ' SUM without GROUP BY always returns one row, so field 0 is read without an EOF
            ' check.
            FOCBAYAR = FOCBAYAR + IA(rs1.Fields(0).Value)

            ' Zero-paid package lines are valued the same way and added to FOCBAYAR.
            query = "select sum((jumlah * harga) * (1 - (diskon / 100))) from transaksipaketdetail left join transaksi on transaksipaketdetail.transaksi_id = transaksi.transaksi_id left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id where transaksi.statusselesai = 1 AND TIPEPEMBAYARAN = '" & sqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "' " & _
                    "and pembayaran.jumlahbayar = 0 "
            If tp = "X" Or tp = "Y" Then
                query = query + "AND transaksi.STATUSPOSTING = 0 "
            Else
                Me.query = query + "AND transaksi.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
            End If

            SQLCommand(conn, rs1, query)
            FOCBAYAR = FOCBAYAR + IA(rs1.Fields(0).Value)

            ' FIELD15 holds countfoc and FIELD16 the combined FOCBAYAR for this FOC type.
            query = "INSERT INTO PRINT (FIELD01, FIELD15,FIELD16, FIELD20) " & _
                        "VALUES ('" & sqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "'," & countfoc & "," & FOCBAYAR & ",1)"

            conn_temp.Execute(query)
            rs.Move(1)
        End While

        'join

        Dim nilaicash As Double = 0

        ' Fourth pass over every payment type, FOC ones included, grouped together with its
        ' CHARGE. It folds the types into category rows with FIELD20 = 3 and builds nilaicash for
        ' the TotalCollection parameter.
        query = "SELECT PEMBAYARAN.TIPEPEMBAYARAN, CHARGE, SUM(PEMBAYARAN.JUMLAHBAYAR) BAYAR FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID LEFT JOIN TIPEPEMBAYARAN ON PEMBAYARAN.TIPEPEMBAYARAN = TIPEPEMBAYARAN.TIPEPEMBAYARAN WHERE T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        query = query + "GROUP BY PEMBAYARAN.TIPEPEMBAYARAN, CHARGE ORDER BY PEMBAYARAN.TIPEPEMBAYARAN"

        SQLCommand(conn, rs, query)
        Dim tipe As String
        Dim countpb, jumlah As Double

        While Not rs.EOF

            countpb = 0
            ' jumlah starts from the type's summed payments; for the FOC category, zero-paid line
            ' values are added to it below.
            jumlah = IA(rs.Fields("BAYAR").Value)
            tipe = ""

            ' The first matching test wins, so a type containing both "V." and "CASH" counts as
            ' VOUCHER. IndexOf is case-sensitive, so "cash" in lower case falls through to MISC.
            If IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString().IndexOf("V.") >= 0 Then
                tipe = "VOUCHER"
            ElseIf IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString().IndexOf("CASH") >= 0 Or IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString().IndexOf("TUNAI") >= 0 Then
                tipe = "CASH"
                ' nilaicash collects CASH, CARD and MISC. amounts; VOUCHER and FOC amounts stay
                ' out of TotalCollection.
                nilaicash = nilaicash + IA(rs.Fields("BAYAR").Value)
            ElseIf IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString().IndexOf("CREDIT") >= 0 Or IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString().IndexOf("DEBIT") >= 0 Then
                tipe = "CARD"
                nilaicash = nilaicash + IA(rs.Fields("BAYAR").Value)
            ElseIf IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString().IndexOf("FOC") >= 0 Then
                tipe = "FOC"
            Else
                tipe = "MISC."
                nilaicash = nilaicash + IA(rs.Fields("BAYAR").Value)
            End If

            ' CASH rows keep countpb at 0, so the CASH category shows only an amount. Every other
            ' category counts distinct payment rows of each type it absorbs.
            If tipe <> "CASH" Then
                query = "SELECT COUNT(DISTINCT PEMBAYARAN.PEMBAYARAN_ID) FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE T.STATUSSELESAI = 1 AND TIPEPEMBAYARAN = '" & sqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "' "
                If tp = "X" Or tp = "Y" Then
                    query = query + "AND T.STATUSPOSTING = 0 "
                Else
                    Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
                End If
                If nokasir <> "" Then
                    query = query + "AND KASIR_ID = '" & nokasir & "' "
                End If
                query = query + "GROUP BY TIPEPEMBAYARAN ORDER BY TIPEPEMBAYARAN "
                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    countpb = IA(rs1.Fields(0).Value)
                End If
            End If


            ' The FOC category amount adds zero-paid line values the same way the FOC pass does,
            ' again without a cashier filter.
            If tipe = "FOC" Then
                query = "select sum((jumlah * harga) * (1 - (diskon / 100))) from transaksidetail left join transaksi on transaksidetail.transaksi_id = transaksi.transaksi_id left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id where transaksi.statusselesai = 1 AND TIPEPEMBAYARAN = '" & sqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "' " & _
                     "and pembayaran.jumlahbayar = 0 "
                If tp = "X" Or tp = "Y" Then
                    query = query + "AND transaksi.STATUSPOSTING = 0 "
                Else
                    Me.query = query + "AND transaksi.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
                End If

                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    jumlah = jumlah + IA(rs1.Fields(0).Value)
                End If

                query = "select sum((jumlah * harga) * (1 - (diskon / 100))) from transaksipaketdetail left join transaksi on transaksipaketdetail.transaksi_id = transaksi.transaksi_id left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id where transaksi.statusselesai = 1 AND TIPEPEMBAYARAN = '" & sqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "' " & _
                     "and pembayaran.jumlahbayar = 0 "
                If tp = "X" Or tp = "Y" Then
                    query = query + "AND transaksi.STATUSPOSTING = 0 "
                Else
                    Me.query = query + "AND transaksi.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
                End If

                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    jumlah = jumlah + IA(rs1.Fields(0).Value)
                End If
            End If

            ' Upsert keyed by category name within FIELD20 = 3: a type containing CREDIT and
            ' another containing DEBIT both add into the single CARD row. FIELD15 gathers counts
            ' and FIELD16 amounts.
            query = "SELECT * FROM PRINT WHERE FIELD01 = '" & tipe & "' AND FIELD20 = 3 "
            SQLCommand(conn_temp, rs1, query)
            If Not rs1.EOF Then
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & countpb & " , FIELD16 = FIELD16 + " & jumlah & " WHERE FIELD01 = '" & tipe & "' AND FIELD20 = 3 "
                conn_temp.Execute(query)
            Else
                query = "INSERT INTO PRINT (FIELD01, FIELD15,FIELD16, FIELD20) " & _
                        "VALUES ('" & tipe & "'," & countpb & "," & jumlah & ",3)"
                conn_temp.Execute(query)
            End If

            rs.Move(1)
        End While


        ' countnum numbers the FIELD20 = 2 rows in insertion order across every group block below,
        ' and it is the FIELD19 key the updates use. It rises only when a row is inserted, so each
        ' group row keeps a unique number.
        Dim countnum As Integer = 1

        ' Quantities per GRUP of regular lines. HARGA is the literal 0, so FIELD16 stays 0 for
        ' these rows. GRUP NOT LIKE '% PROMO' also drops rows whose GRUP is NULL, because a NULL
        ' comparison is not true.
        query = "SELECT GRUP, SUM(TD.JUMLAH), 0 HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE GRUP NOT LIKE '% PROMO' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        ' Grouping also by STATUSFOC can give two rows per group, one free and one paid, which the
        ' upsert below merges into one PRINT row.
        query = query + "GROUP BY GRUP, STATUSFOC "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            ' The lookup is by group name within section 2; if a row exists, the update targets it
            ' through its FIELD19 number.
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & sqlText(rs.Fields("GRUP").Value) & "' "
            SQLCommand(conn_temp, rs1, query)
            If rs1.EOF Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                               "VALUES ('" & sqlText(rs.Fields("GRUP").Value) & "','SALES'," & IA(rs.Fields(1).Value) & "," & IA(rs.Fields(2).Value) & "," & countnum & ",2)"
                conn_temp.Execute(query)
                countnum = countnum + 1
            Else
                ' The quantity is added and FIELD16 gets the literal 0, so the merged row's amount
                ' does not change.
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                        ", FIELD16 = FIELD16 + " & IA(rs.Fields(2).Value) & " " & _
                        "WHERE FIELD19 = " & IA(rs1.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If

            rs.Move(1)
        End While

        ' Groups ending in " PROMO" are counted the same way but labelled 'PROMO' in FIELD02.
        query = "SELECT MB.GRUP, SUM(TD.JUMLAH), 0 HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID LEFT JOIN MASTERBARANG MX ON REPLACE(MB.NAMA,'PROMO','') = MX.NAMA WHERE MB.GRUP LIKE '% PROMO' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' " & _
                               " AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        query = query + "GROUP BY MB.GRUP "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & sqlText(rs.Fields("GRUP").Value) & "' "
            SQLCommand(conn_temp, rs1, query)
            If rs1.EOF Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                               "VALUES ('" & sqlText(rs.Fields("GRUP").Value) & "','PROMO'," & IA(rs.Fields(1).Value) & "," & IA(rs.Fields(2).Value) & "," & countnum & ",2)"
                conn_temp.Execute(query)
                countnum = countnum + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                        ", FIELD16 = FIELD16 + " & IA(rs.Fields(2).Value) & " " & _
                        "WHERE FIELD19 = " & IA(rs1.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If

            rs.Move(1)
        End While



        ' A constant GRUP label with aggregates and no GROUP BY gives exactly one row, so this
        ' loop runs once. ESCAPE '\' makes '[' and ']' literal, where SQL Server LIKE would
        ' otherwise treat them as a character set. The name must contain "[R" and end with "R]".
        ' Only items with STATUSOPENITEM = 0 count.
        query = "SELECT 'SIZE [R]' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE MB.STATUSOPENITEM = 0 AND MB.NAMA like '%\[R%' escape '\' AND NAMA like '%R\]' escape '\' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If

        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & sqlText(rs.Fields("GRUP").Value) & "' "
            SQLCommand(conn_temp, rs1, query)
            If rs1.EOF Then
                ' The HARGA column is computed but FIELD16 is written as 0, so size rows carry
                ' quantities only.
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                               "VALUES ('" & sqlText(rs.Fields("GRUP").Value) & "','SIZE'," & IA(rs.Fields(1).Value) & ",0," & countnum & ",2)"
                conn_temp.Execute(query)
                countnum = countnum + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                        "WHERE FIELD19 = " & IA(rs1.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If

            rs.Move(1)
        End While

        ' The same single-row size count for names containing "[L" and ending with "L]". The date
        ' bounds are written in the opposite order, but the filter is the same.
        query = "SELECT 'SIZE [L]' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE MB.STATUSOPENITEM = 0 AND MB.NAMA like '%\[L%' escape '\' AND NAMA like '%L\]' escape '\' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If

        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & sqlText(rs.Fields("GRUP").Value) & "' "
            SQLCommand(conn_temp, rs1, query)
            If rs1.EOF Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                               "VALUES ('" & sqlText(rs.Fields("GRUP").Value) & "','SIZE'," & IA(rs.Fields(1).Value) & ",0," & countnum & ",2)"
                conn_temp.Execute(query)
                countnum = countnum + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                        "WHERE FIELD19 = " & IA(rs1.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If

            rs.Move(1)
        End While

        ' Two connections are used because a SqlConnection carries one open SqlDataReader at a
        ' time unless MARS is enabled. In both open-item loops, rsS stays open on cn while rsn
        ' reads on cn_open.
        Dim cn As New SqlConnection("Data Source=" & IPServer & "\SQLEXPRESS;Initial Catalog=settleUP;User Id=<user>;Password=<password>;")
        Dim cn_open As New SqlConnection("Data Source=" & IPServer & "\SQLEXPRESS;Initial Catalog=settleUP;User Id=<user>;Password=<password>;")

        ' Open items are listed one line per row, not summed, because each needs its own parent
        ' lookup. rsS walks them on cn while the parent lookups run on cn_open.
        query = "SELECT MB.MASTERBARANG_ID, (TD.JUMLAH), (TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE MB.STATUSOPENITEM = 1 AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If

        SQLCommand2(cn, rsS, query)
        While rsS.Read

            query = "SELECT 'SIZE [R]' GRUP FROM OpenItem LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID  WHERE OpenItem.MasterBarang_ID = '" & sqlText(rsS("MASTERBARANG_ID")) & "' " & _
                    "AND O.NAMA like '%\[R%' escape '\' AND O.NAMA like '%R\]' escape '\' "

            ' The OpenItem row links an item to its parent (IndukBarang_ID). A row comes back only
            ' when the parent's name matches the [R] pattern, and then this line's quantity rsS(1)
            ' is added to "SIZE [R]".
            SQLCommand2(cn_open, rsn, query)
            If rsn.Read Then
                query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & sqlText(rsn("GRUP")) & "' "
                SQLCommand(conn_temp, rs1, query)
                ' If no fixed-size item created the "SIZE [R]" row earlier, the first matching
                ' open item inserts it and takes the next countnum.
                If rs1.EOF Then
                    query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                              "VALUES ('" & sqlText(rsn("GRUP")) & "','SIZE'," & IA(rsS(1)) & ",0," & countnum & ",2)"
                    conn_temp.Execute(query)
                    countnum = countnum + 1

                Else
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rsS(1)) & " " & _
                            "WHERE FIELD19 = " & IA(rs1.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                    conn_temp.Execute(query)
                End If
            End If

            ' The [L] check runs on its own, so a parent whose name matches both patterns adds its
            ' quantity to both rows.
            query = "SELECT 'SIZE [L]' GRUP FROM OpenItem LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID  WHERE OpenItem.MasterBarang_ID = '" & sqlText(rsS("MASTERBARANG_ID")) & "' " & _
                    "AND O.NAMA like '%\[L%' escape '\' AND O.NAMA like '%L\]' escape '\' "

            SQLCommand2(cn_open, rsn, query)
            If rsn.Read Then
                query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & sqlText(rsn("GRUP")) & "' "
                SQLCommand(conn_temp, rs1, query)
                If rs1.EOF Then
                    query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                              "VALUES ('" & sqlText(rsn("GRUP")) & "','SIZE'," & IA(rsS(1)) & ",0," & countnum & ",2)"
                    conn_temp.Execute(query)
                    countnum = countnum + 1

                Else
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rsS(1)) & " " & _
                            "WHERE FIELD19 = " & IA(rs1.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                    conn_temp.Execute(query)
                End If
            End If
        End While

        'NET NETAN
        query = "SELECT 'NET SIZE [R]' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE STATUSFOC = 0 AND MB.STATUSOPENITEM = 0 AND MB.NAMA like '%\[R%' escape '\' AND NAMA like '%R\]' escape '\' AND T.STATUSSELESAI = 1 "
        ' The NET blocks repeat the size counts with STATUSFOC = 0, so free lines are left out.
        ' They write separate "NET SIZE [R]" and "NET SIZE [L]" rows with FIELD02 'NET SIZE'.
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & sqlText(rs.Fields("GRUP").Value) & "' "
            SQLCommand(conn_temp, rs1, query)
            If rs1.EOF Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                               "VALUES ('" & sqlText(rs.Fields("GRUP").Value) & "','NET SIZE'," & IA(rs.Fields(1).Value) & ",0," & countnum & ",2)"
                conn_temp.Execute(query)
                countnum = countnum + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                        "WHERE FIELD19 = " & IA(rs1.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If

            rs.Move(1)
        End While

        ' Non-free [L]-sized package lines are counted into one "NET SIZE [L]" row.
        query = "SELECT 'NET SIZE [L]' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE STATUSFOC = 0 AND MB.STATUSOPENITEM = 0 AND MB.NAMA like '%\[L%' escape '\' AND NAMA like '%L\]' escape '\' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & sqlText(rs.Fields("GRUP").Value) & "' "
            SQLCommand(conn_temp, rs1, query)
            If rs1.EOF Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                               "VALUES ('" & sqlText(rs.Fields("GRUP").Value) & "','NET SIZE'," & IA(rs.Fields(1).Value) & ",0," & countnum & ",2)"
                conn_temp.Execute(query)
                countnum = countnum + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                        "WHERE FIELD19 = " & IA(rs1.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If

            rs.Move(1)
        End While

        ' Regular (non-package) lines of group SNACK that are not free become a "NET SNACK" row.
        ' It is labelled 'NET SIZE' in FIELD02, so it sits with the net size rows.
        query = "SELECT 'NET SNACK' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE STATUSFOC = 0 AND MB.STATUSOPENITEM = 0 AND MB.GRUP = 'SNACK' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If

        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & sqlText(rs.Fields("GRUP").Value) & "' "
            SQLCommand(conn_temp, rs1, query)
            If rs1.EOF Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                               "VALUES ('" & sqlText(rs.Fields("GRUP").Value) & "','NET SIZE'," & IA(rs.Fields(1).Value) & ",0," & countnum & ",2)"
                conn_temp.Execute(query)
                countnum = countnum + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                        "WHERE FIELD19 = " & IA(rs1.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If

            rs.Move(1)
        End While

        ' Non-free open-item lines are matched to their parent's [R] or [L] pattern, as in the
        ' earlier open-item loop, and add to the NET SIZE rows.
        query = "SELECT MB.MASTERBARANG_ID, (TD.JUMLAH), (TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE STATUSFOC = 0 AND MB.STATUSOPENITEM = 1 AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            Me.query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' "
        End If
        If nokasir <> "" Then
            query = query + "AND KASIR_ID = '" & nokasir & "' "
        End If

        SQLCommand2(cn, rsS, query)
        While rsS.Read

            query = "SELECT 'NET SIZE [R]' GRUP FROM OpenItem LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID  WHERE OpenItem.MasterBarang_ID = '" & sqlText(rsS("MASTERBARANG_ID")) & "' " & _
                    "AND O.NAMA like '%\[R%' escape '\' AND O.NAMA like '%R\]' escape '\' "

            SQLCommand2(cn_open, rsn, query)
            If rsn.Read Then
                query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & sqlText(rsn("GRUP")) & "' "
                SQLCommand(conn_temp, rs1, query)
                If rs1.EOF Then
                    query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                               "VALUES ('" & sqlText(rsn("GRUP")) & "','NET SIZE'," & IA(rsS(1)) & ",0," & countnum & ",2)"
                    conn_temp.Execute(query)
                    countnum = countnum + 1

                Else
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rsS(1)) & " " & _
                            "WHERE FIELD19 = " & IA(rs1.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                    conn_temp.Execute(query)
                End If
            End If

            query = "SELECT 'NET SIZE [L]' GRUP FROM OpenItem LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID  WHERE OpenItem.MasterBarang_ID = '" & sqlText(rsS("MASTERBARANG_ID")) & "' " & _
                    "AND O.NAMA like '%\[L%' escape '\' AND O.NAMA like '%L\]' escape '\' "

            SQLCommand2(cn_open, rsn, query)
            If rsn.Read Then
                query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & sqlText(rsn("GRUP")) & "' "
                SQLCommand(conn_temp, rs1, query)
                If rs1.EOF Then
                    query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                               "VALUES ('" & sqlText(rsn("GRUP")) & "','NET SIZE'," & IA(rsS(1)) & ",0," & countnum & ",2)"
                    conn_temp.Execute(query)
                    countnum = countnum + 1

                Else
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rsS(1)) & " " & _
                            "WHERE FIELD19 = " & IA(rs1.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                    conn_temp.Execute(query)
                End If
            End If
        End While
        ' Both SqlClient connections are needed only by the two open-item loops and are closed
        ' once the second loop ends.
        cn.Close()
        cn_open.Close()



        query = "SELECT TOP 1 FIELD01 FROM PRINT "
        SQLCommand(conn_temp, rsP, query)

        ' Report_ZReport is the report class being filled. Its TextTanggal object shows dari's
        ' date, followed by " s.d. " and sampai when the two differ; that test compares full Date
        ' values, so differing times alone also add the range.
        Dim rpt As New Report_ZReport

        Dim txtHeader As CrystalDecisions.CrystalReports.Engine.TextObject
        txtHeader = rpt.ReportDefinition.ReportObjects.Item("TextTanggal")
        txtHeader.Text = dari.Date
        If dari <> sampai Then
            txtHeader.Text = txtHeader.Text & " s.d. " & sampai.Date
        End If


        ' Every parameter below is set the same way: assign Ds.Value, add Ds to ps, then apply ps
        ' to the named field. The names must match parameter fields defined in the report.
        Dim Ds As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim ps As New CrystalDecisions.Shared.ParameterValues

        Ds.Value = itemsales
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("ItemSales").ApplyCurrentValues(ps)

        Ds.Value = itemsalesRp
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("ItemSalesRp").ApplyCurrentValues(ps)

        Ds.Value = pendingsales
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("PendingSales").ApplyCurrentValues(ps)

        Ds.Value = pendingsalesRp
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("PendingSalesRp").ApplyCurrentValues(ps)

        Ds.Value = refundsales
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("refundSales").ApplyCurrentValues(ps)

        Ds.Value = refundsalesRp
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("refundSalesRp").ApplyCurrentValues(ps)

        Ds.Value = itemdisc
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("itemDisc").ApplyCurrentValues(ps)

        Ds.Value = itemdiscRp
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("itemDiscRp").ApplyCurrentValues(ps)

        Ds.Value = itemvoucher
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("itemVoucher").ApplyCurrentValues(ps)

        Ds.Value = itemvoucherRp
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("itemVoucherRp").ApplyCurrentValues(ps)

        Ds.Value = billdisc
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("billDisc").ApplyCurrentValues(ps)

        Ds.Value = billdiscRp
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("billDiscRp").ApplyCurrentValues(ps)

        Ds.Value = focitems
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("focItems").ApplyCurrentValues(ps)

        Ds.Value = focitemsRp
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("focItemsRp").ApplyCurrentValues(ps)

        Ds.Value = focbill
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("focBill").ApplyCurrentValues(ps)


        Ds.Value = focbillRp
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("focBillRp").ApplyCurrentValues(ps)

        Ds.Value = totalsales
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("totalSales").ApplyCurrentValues(ps)

        Ds.Value = dinein
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("dineIn").ApplyCurrentValues(ps)

        Ds.Value = dineinRp
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("dineInRp").ApplyCurrentValues(ps)

        Ds.Value = takeaway
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("takeAway").ApplyCurrentValues(ps)

        Ds.Value = takeawayRp
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("takeAwayRp").ApplyCurrentValues(ps)


        Ds.Value = tax
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("tax").ApplyCurrentValues(ps)

        Ds.Value = service
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("service").ApplyCurrentValues(ps)


        ' TotalCovers comes from the first query, the summed JUMLAHORANG.
        Ds.Value = totalncovers
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("TotalCovers").ApplyCurrentValues(ps)

        Ds.Value = totalavgcovers
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("TotalAvgCovers").ApplyCurrentValues(ps)

        ' TotalCollection is nilaicash, the CASH, CARD and MISC. amounts gathered in the category
        ' pass.
        Ds.Value = nilaicash
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("TotalCollection").ApplyCurrentValues(ps)

        ' Month to date: summed TOTAL of completed transactions from the first of sampai's month
        ' through sampai. No posting or cashier filter is applied, so for an X report or a single
        ' cashier it can exceed totalSales. Example: sampai on the 15th covers days 1 to 15 of
        ' that month and year.
        query = "select sum(total) from transaksi where month(tanggalout) = " & Month(sampai) & " and year(tanggalout) = " & Year(sampai) & " AND STATUSSELESAI = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' "
        SQLCommand(conn, rs, query)
        Ds.Value = IA(rs.Fields(0).Value)
        ps.Add(Ds)
        rpt.DataDefinition.ParameterFields("MTD").ApplyCurrentValues(ps)


        'CEK STOK
        query = "select sd.jumlah, sd.beda, masterbarang.nama from stokopnamedetail sd left join stokopname s on sd.stokopname_id = s.stokopname_id left join barang on sd.barang_id = barang.barang_id left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where CONVERT(VARCHAR(10),tanggal, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        ' Any stock-opname row for today sets the Stock parameter to "1", and each row becomes a
        ' PIUTANG_TEMPORARY line.
        If Not rs.EOF Then
            Ds.Value = "1"
            ps.Add(Ds)
            rpt.DataDefinition.ParameterFields("Stock").ApplyCurrentValues(ps)

            While Not rs.EOF
                ' The line reads "item name = [beda]". The INSERT has no column list, so the nine
                ' values must follow the table's column order.
                query = "INSERT INTO PIUTANG_TEMPORARY VALUES ('" & sqlText(rs.Fields("Nama").Value) & " = [" & IA(rs.Fields("beda").Value) & "]" & "','','',0,0,0,0,0,0)"
                conn_temp.Execute(query)
                rs.Move(1)
            End While
        Else
            ' With no opname today, Stock is an empty string.
            Ds.Value = ""
            ps.Add(Ds)
            rpt.DataDefinition.ParameterFields("Stock").ApplyCurrentValues(ps)
        End If

        query = "SELECT TOP 1 NAMA FROM PIUTANG_TEMPORARY "
        SQLCommand(conn_temp, rsP, query)

        ' The last bill is the latest completed transaction on sampai's date by tanggalout,
        ' ignoring the cashier and posting filters. Its idhari and its time as HH:mm:ss go to
        ' LastBill and LastTime.
        query = "select top 1 transaksi_id, idhari, tanggalout from transaksi where CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(sampai) & "' and statusselesai = 1 order by tanggalout desc "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            Ds.Value = rs.Fields("idhari").Value
            ps.Add(Ds)
            rpt.DataDefinition.ParameterFields("LastBill").ApplyCurrentValues(ps)

            Ds.Value = Format(CDate(rs.Fields("tanggalout").Value), "HH:mm:ss")
            ps.Add(Ds)
            rpt.DataDefinition.ParameterFields("LastTime").ApplyCurrentValues(ps)

            ' LastPayment takes the first payment row returned for that bill. There is no ORDER
            ' BY, so for a split payment which type shows is not fixed.
            query = "select tipepembayaran from pembayaran where transaksi_id = '" & sqlText(rs.Fields("transaksi_id").Value) & "' "
            SQLCommand(conn, rs1, query)

            If Not rs1.EOF Then
                Ds.Value = rs1.Fields("tipepembayaran").Value
            Else
                Ds.Value = ""
            End If
            ps.Add(Ds)
            rpt.DataDefinition.ParameterFields("LastPayment").ApplyCurrentValues(ps)

        Else
            ' If no completed transaction exists on sampai's date, all three last-bill parameters
            ' are empty strings.
            Ds.Value = ""
            ps.Add(Ds)
            rpt.DataDefinition.ParameterFields("LastBill").ApplyCurrentValues(ps)

            Ds.Value = ""
            ps.Add(Ds)
            rpt.DataDefinition.ParameterFields("LastTime").ApplyCurrentValues(ps)

            Ds.Value = ""
            ps.Add(Ds)
            rpt.DataDefinition.ParameterFields("LastPayment").ApplyCurrentValues(ps)

        End If

        Dim txtFooter As CrystalDecisions.CrystalReports.Engine.TextObject
        txtFooter = rpt.ReportDefinition.ReportObjects.Item("Text1")
        ' The footer reads, for example, "Z-Report " followed by the cashier name in parentheses
        ' when the report is limited to one cashier.
        txtFooter.Text = tp & "-Report "
        If kasir <> "" Then
            txtFooter.Text = txtFooter.Text & " (" & kasir & ")"
        End If

        ' Only the first BRANCH row is used, with its NAME and ADDRESS on two lines; with no row,
        ' TextBranch keeps its designed text.
        query = "SELECT * FROM BRANCH "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            Dim itb As CrystalDecisions.CrystalReports.Engine.TextObject
            itb = rpt.ReportDefinition.ReportObjects.Item("TextBranch")
            itb.Text = rs.Fields("NAME").Value & vbCrLf & rs.Fields("ADDRESS").Value

        End If

        ' Assigning ReportSource makes the viewer render the report from the parameters set above
        ' and the filled scratch tables.
        CrystalReportViewer.ReportSource = rpt

        Me.Cursor = Cursors.Default
    End Sub
End Class
