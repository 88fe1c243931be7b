' Builds an X, Y or Z sales summary for a date range and an optional cashier, and shows it in a
' Crystal Reports viewer. Print_ZReport runs a long series of aggregate queries on the main
' connection conn. It keeps scalar totals in local Double variables and writes list-style lines
' (payment types, payment categories, item groups, size counts) into the PRINT scratch table on
' conn_temp, plus stock-count lines into PIUTANG_TEMPORARY. Almost every query shares one filter:
' completed transactions, split by tp into unposted ones (X or Y) or posted ones dated dari to
' sampai, narrowed to one cashier when kasir is given. Several PRINT rows are inserted by one
' block and added to by later blocks, so the order of the blocks matters. At the end the totals
' become parameters and text on a Report_ZReport, which is bound to CRViewer1 inside PanelPrint.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' tp selects the mode: "X" and "Y" take unposted transactions (STATUSPOSTING = 0) with no date
    ''' limit, and any other value takes posted ones (STATUSPOSTING = 1) whose tanggalout day lies
    ''' from dari to sampai inclusive. kasir, when not empty, limits nearly every query to one
    ''' cashier. The method returns nothing; its output is the two scratch tables, the report object
    ''' and the visible viewer panel.
    ''' </summary>
    Public Sub Print_ZReport(ByVal dari As Date, ByVal sampai As Date, ByVal tp As String, ByVal kasir As String)
        ' In VB each name in a multi-name As New declaration gets its own Recordset. rs carries
        ' each top-level query in turn. rs2 serves the lookups made inside loops, so the cursor of
        ' rs that is being walked is never replaced mid-loop. rs3 is only used for the TOP 1
        ' probes on the scratch tables.
        Dim rs, rs2, rs3 As New ADODB.Recordset
        Me.Cursor = Cursors.WaitCursor

        ' PRINT is emptied first because later blocks look up existing rows and add to them with
        ' UPDATE. Leftover rows from a previous run would otherwise be summed into this report.
        conn_temp.Execute("DELETE FROM PRINT") 'print

        ' PIUTANG_TEMPORARY is cleared for the same reason; the stock block near the end appends
        ' one row per counted item.
        conn_temp.Execute("DELETE FROM PIUTANG_TEMPORARY") 'piutang

        ' The numbered totals map to report parameters further down, and the pairing does not
        ' follow the numbers (for example savar13 feeds itemVoucherRp and savar11 feeds
        ' billDiscRp). Check the parameter block before repurposing one. VB also starts local
        ' Doubles at zero, which covers savar1, savar10 and savar13, the ones not reset below.
        Dim savar1, savar2, savar3, savar4, savar5, savar6, savar7, savar8, savar9, savar10, savar11, savar12, savar13, savar14, savar15 As Double
        Dim savar16, savar17, savar18, savar19, savar20, savar21, savar22, savar23, savar24 As Double
        Dim savararguest As Double
        Dim savar25 As String
        savar2 = 0
        savar3 = 0
        savar4 = 0
        savar5 = 0
        savar6 = 0
        savar7 = 0
        savar8 = 0
        savar9 = 0
        savar10 = 0
        savar11 = 0
        savar12 = 0
        savar13 = 0
        savar14 = 0
        savar15 = 0
        savar16 = 0
        savar17 = 0
        savar18 = 0
        savar19 = 0
        savar20 = 0
        savar21 = 0
        savar22 = 0
        savar23 = 0
        savar24 = 0
        savar25 = ""

        ' An empty kasir leaves savar25 empty, and every "AND KASIR_ID" clause below is skipped,
        ' so all cashiers are included.
        If kasir <> "" Then
            ' Single quotes in the looked-up value are doubled because savar25 is pasted straight
            ' into SQL string literals as the KASIR_ID to match.
            savar25 = Replace(Cari_ID(conn, "KARYAWAN", "NAMA", kasir) & "", "'", "''")
        End If


        savar1 = 0

        ' savararguest is never assigned again after this, so the TotalAvgCovers parameter
        ' receives zero.
        savararguest = 0
        ' savar1 is the sum of JUMLAHORANG over the selected transactions and becomes the
        ' TotalCovers parameter.
        query = "SELECT  SUM(JUMLAHORANG) FROM TRANSAKSI  WHERE STATUSSELESAI = 1 "
        ' This X/Y test is repeated in nearly every query. Because only X and Y take the unposted
        ' branch, any other tp, not just "Z", gets the posted-and-dated branch.
        If tp = "X" Or tp = "Y" Then
            query = query + "AND STATUSPOSTING = 0 "
        Else
            ' The date test compares text. CONVERT style 20 cut to 10 characters gives yyyy-mm-dd,
            ' so the range works only if Format_Date produces the same form. Both bounds are
            ' inclusive, so when dari equals sampai exactly one calendar day is selected, whatever
            ' the time of day.
            query = query + "AND STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        ' SQLCommand fills the recordset passed to it. Each block reads it right away, before rs
        ' is reused by the next block.
        SQLCommand(conn, rs, query)
        ' SUM without GROUP BY always returns exactly one row, NULL when nothing matches, so this
        ' EOF test guards only against a query that returned no recordset at all.
        If Not rs.EOF Then
            savar1 = IA(rs(0).Value)
        End If

        ' savar2 (ItemSales) is the quantity and savar3 (ItemSalesRp) the gross JUMLAH*HARGA of
        ' priced detail lines. Lines with a negative JUMLAH are not excluded, so refunds net out
        ' of these totals; for example, sales of 5 and a refund of 2 at the same price give a
        ' quantity of 3.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar2 = IA(rs(0).Value)
            savar3 = IA(rs(1).Value)
        End If

        ' For package lines only the amount is added. Every priced package row counts toward
        ' savar3, while the quantity comes from the next query.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar3 = savar3 + IA(rs(1).Value)
        End If

        ' The quantity added to savar2 counts only STATUSMAIN = 1 package rows. Each package
        ' therefore adds the quantity of those rows alone, while its money came from all of its
        ' priced rows above.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND STATUSMAIN = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar2 = savar2 + IA(rs(0).Value)
        End If

        ' Pending sales are STATUSSELESAI = 0 transactions and are never filtered on
        ' STATUSPOSTING. The date range applies only when tp is exactly "Z", so an X or Y report
        ' counts every open transaction regardless of date.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 0 AND HARGA <> 0 "
        If tp = "Z" Then
            query = query + "AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar4 = IA(rs(0).Value)
            savar5 = IA(rs(1).Value)
        End If

        ' Unlike the completed-sales block, package rows here add both quantity and amount from
        ' every priced row, with no STATUSMAIN restriction.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 0 AND HARGA <> 0 "
        If tp = "Z" Then
            query = query + "AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar4 = savar4 + IA(rs(0).Value)
            savar5 = savar5 + IA(rs(1).Value)
        End If

        ' Refunds are completed lines with a negative JUMLAH. Both sums come back negative and are
        ' flipped to positive; for example, one line of JUMLAH -2 at HARGA 15000 gives savar6 = 2
        ' and savar7 = 30000 (refundSales and refundSalesRp).
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND JUMLAH < 0 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar6 = IA(rs(0).Value) * -1
            savar7 = IA(rs(1).Value) * -1
        End If

        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND JUMLAH < 0 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar6 = savar6 + IA(rs(0).Value) * -1
            savar7 = savar7 + IA(rs(1).Value) * -1
        End If

        ' savar21 (tax) applies item discount DISKON, then bill discount DISCOUNT, then adds
        ' SERVICE, then takes PPN1 percent. savar22 (service) is the service part alone. For
        ' example, 2 x 10000 with DISKON 10, DISCOUNT 0, SERVICE 5 and PPN1 10 gives 20000 x 0.9 =
        ' 18000, then 18900 after service, so tax 1890 and service 900. FOC lines (STATUSFOC = 1)
        ' are left out of both.
        query = "SELECT SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(1+(SERVICE/100))*(PPN1/100)) , SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(SERVICE/100)) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)

        If Not rs.EOF Then
            savar21 = IA(rs(0).Value)
            savar22 = IA(rs(1).Value)
        End If

        ' Package lines add their tax and service to the same two totals using the identical
        ' formula.
        query = "SELECT SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(1+(SERVICE/100))*(PPN1/100)) , SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(SERVICE/100)) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar21 = savar21 + IA(rs(0).Value)
            savar22 = savar22 + IA(rs(1).Value)
        End If

        ' Item discount (itemDisc, itemDiscRp) takes only lines with DISKON set and no DISCOUNT. A
        ' line carrying both shows up only under the bill discount. The amount is taken on the
        ' gross price; for example, 3 x 20000 at DISKON 15 gives 9000.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISKON/100))) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND DISKON <> 0 AND DISCOUNT = 0 AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar8 = IA(rs(0).Value)
            savar9 = IA(rs(1).Value)
        End If

        ' Package rows add to both the count and the amount here, without the STATUSMAIN split
        ' used for sales and bill discount.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISKON/100))) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND DISKON <> 0 AND DISCOUNT = 0 AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar8 = savar8 + IA(rs(0).Value)
            savar9 = savar9 + IA(rs(1).Value)
        End If

        ' Bill discount puts the line count in savar12 (billDisc) and JUMLAH*HARGA*DISCOUNT/100 in
        ' savar11 (billDiscRp). The amount is taken on the gross price, not the price after
        ' DISKON.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISCOUNT/100))) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND (DISCOUNT <> 0) AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "

        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar12 = IA(rs(0).Value)
            savar11 = IA(rs(1).Value)
        End If

        ' From package rows only the discount amount is taken here; the count comes from the
        ' STATUSMAIN = 1 rows in the next query.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISCOUNT/100))) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND (DISCOUNT <> 0) AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar11 = savar11 + IA(rs(1).Value)
        End If

        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISCOUNT/100))) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND (DISCOUNT <> 0) AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND STATUSMAIN = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar12 = savar12 + IA(rs(0).Value)
        End If

        ' FOC items put the quantity in savar14 (focItems) and the full undiscounted price in
        ' savar15 (focItemsRp). They follow the same package split: the amount comes from all
        ' priced rows, the quantity from STATUSMAIN = 1 rows only.
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 1 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar14 = IA(rs(0).Value)
            savar15 = IA(rs(1).Value)
        End If

        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 1 AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar15 = savar15 + IA(rs(1).Value)
        End If

        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 1 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND STATUSMAIN = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar14 = savar14 + IA(rs(0).Value)
        End If

        ' savar16 (totalSales) sums the TOTAL column of each selected transaction, so it reflects
        ' whatever TOTAL stores rather than a recomputation from the detail lines.
        query = "SELECT SUM(TOTAL) FROM TRANSAKSI T WHERE TRANSAKSI_ID <> '' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar16 = IA(rs(0).Value)
        End If

        ' Dine-in (STATUSDINEIN = 1) and the following take-away (STATUSDINEIN = 0) blocks count
        ' transactions, not lines, and sum their TOTAL. Rows with any other STATUSDINEIN value
        ' fall in neither.
        query = "SELECT COUNT(*), SUM(TOTAL) FROM TRANSAKSI T WHERE STATUSDINEIN = 1 AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar17 = IA(rs(0).Value)
            savar18 = IA(rs(1).Value)
        End If

        query = "SELECT COUNT(*), SUM(TOTAL) FROM TRANSAKSI T WHERE STATUSDINEIN = 0 AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar19 = IA(rs(0).Value)
            savar20 = IA(rs(1).Value)
        End If

        ' Payments whose type contains LEDGER are counted and summed into savar23 and savar24,
        ' which feed the focBill and focBillRp parameters. The WHERE test on T.STATUSSELESAI drops
        ' payments with no matching transaction, so this LEFT JOIN acts like an inner join.
        query = "SELECT COUNT(*), SUM(PEMBAYARAN.JUMLAHBAYAR) FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE TIPEPEMBAYARAN LIKE '%LEDGER%' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            savar23 = IA(rs(0).Value)
            savar24 = IA(rs(1).Value)
        End If


        ' These are per-payment-type lines written to PRINT with FIELD20 = 1. Types starting with
        ' FOC are skipped here and handled by their own loop below. This same query is run twice:
        ' this pass writes the types whose CHARGE is zero, and the next pass writes the types
        ' whose CHARGE is positive.
        query = "SELECT PEMBAYARAN.TIPEPEMBAYARAN, SUM(PEMBAYARAN.JUMLAHBAYAR) BAYAR FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE T.STATUSSELESAI = 1 AND SUBSTRING(PEMBAYARAN.TIPEPEMBAYARAN,1,3) <> 'FOC' "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        query = query + "GROUP BY PEMBAYARAN.TIPEPEMBAYARAN ORDER BY PEMBAYARAN.TIPEPEMBAYARAN "
        SQLCommand(conn, rs, query)
        Dim tempcharge As Double = 0.0
        Dim qcharge As Double = 0.0
        While Not rs.EOF
            tempcharge = 0.0
            qcharge = 0.0
            ' CHARGE is looked up per type. A type with no TIPEPEMBAYARAN row leaves qcharge at 0
            ' and is therefore written by this pass.
            query = "SELECT CHARGE FROM TIPEPEMBAYARAN WHERE TIPEPEMBAYARAN = '" & Replace(rs!TIPEPEMBAYARAN & "", "'", "''") & "' "
            SQLCommand(conn, rs2, query)
            If Not rs2.EOF Then
                qcharge = IA(rs2!CHARGE)
            End If
            If qcharge = 0 Then
                ' For zero-charge types FIELD15 is tempcharge, which is always 0 at this point,
                ' and FIELD16 is the total paid with that type.
                query = "INSERT INTO PRINT (FIELD01, FIELD15,FIELD16, FIELD20) VALUES ('" & Replace(rs!TIPEPEMBAYARAN & "", "'", "''") & "'," & tempcharge & "," & IA(rs!BAYAR) & ",1)"
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        '--------------------bayar---------------------------
        query = "SELECT PEMBAYARAN.TIPEPEMBAYARAN, SUM(PEMBAYARAN.JUMLAHBAYAR) BAYAR FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE T.STATUSSELESAI = 1 AND SUBSTRING(PEMBAYARAN.TIPEPEMBAYARAN,1,3) <> 'FOC' "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        query = query + "GROUP BY PEMBAYARAN.TIPEPEMBAYARAN ORDER BY PEMBAYARAN.TIPEPEMBAYARAN "
        SQLCommand(conn, rs, query)


        ' A type with a negative CHARGE satisfies neither this pass nor the previous one, so it
        ' gets no FIELD20 = 1 line.
        Dim qbukanrefund As Double = 0.0
        While Not rs.EOF
            qbukanrefund = 0.0
            qcharge = 0.0
            query = "SELECT CHARGE FROM TIPEPEMBAYARAN WHERE TIPEPEMBAYARAN = '" & Replace(rs!TIPEPEMBAYARAN & "", "'", "''") & "' "
            SQLCommand(conn, rs2, query)
            If Not rs2.EOF Then
                qcharge = IA(rs2!CHARGE)
            End If
            If qcharge > 0 Then

                ' The count takes only positive payments, while BAYAR includes negative ones. For
                ' example, payments of 50000, 30000 and -20000 give a count of 2 and an amount of
                ' 60000. With GROUP BY an empty match returns no row, and qbukanrefund stays 0.
                query = "SELECT COUNT(DISTINCT PEMBAYARAN.PEMBAYARAN_ID) FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE T.STATUSSELESAI = 1 AND PEMBAYARAN.JUMLAHBAYAR >0 AND TIPEPEMBAYARAN = '" & Replace(rs!TIPEPEMBAYARAN & "", "'", "''") & "' "
                If tp = "X" Or tp = "Y" Then
                    query = query + "AND T.STATUSPOSTING = 0 "
                Else
                    query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
                End If
                If savar25 <> "" Then
                    query = query + "AND KASIR_ID = '" + savar25 + "' "
                End If
                query = query + "GROUP BY TIPEPEMBAYARAN ORDER BY TIPEPEMBAYARAN "
                SQLCommand(conn, rs2, query)
                If Not rs2.EOF Then

                    qbukanrefund = IA(rs2(0).Value)
                End If

                query = "INSERT INTO PRINT (FIELD01, FIELD15,FIELD16, FIELD20) VALUES ('" & Replace(rs!TIPEPEMBAYARAN & "", "'", "''") & "'," & qbukanrefund & "," & IA(rs!BAYAR) & ",1)"
                conn_temp.Execute(query)
                ' Counts and amounts of positive-charge types also accumulate into savar10 and
                ' savar13, which become the itemVoucher and itemVoucherRp parameters.
                savar10 = savar10 + qbukanrefund
                savar13 = savar13 + IA(rs!BAYAR)
            End If
            rs.Move(1)
        End While

        '-------------------------end---------------------------
        query = "SELECT PEMBAYARAN.TIPEPEMBAYARAN, SUM(PEMBAYARAN.JUMLAHBAYAR) BAYAR FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE T.STATUSSELESAI = 1 AND SUBSTRING(PEMBAYARAN.TIPEPEMBAYARAN,1,3) = 'FOC' "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        query = query + "GROUP BY PEMBAYARAN.TIPEPEMBAYARAN ORDER BY PEMBAYARAN.TIPEPEMBAYARAN "
        SQLCommand(conn, rs, query)
        ' Each FOC-prefixed type gets one FIELD20 = 1 line. FIELD15 holds its payment count and
        ' FIELD16 the amount paid plus the discounted value of items settled with a zero payment.
        While Not rs.EOF
            Dim qfoc As Double = 0.0
            Dim qfocamount As Double = IA(rs!BAYAR)

            ' This count has no JUMLAHBAYAR filter, so zero and negative FOC payments are counted
            ' too.
            query = "SELECT COUNT(DISTINCT PEMBAYARAN.PEMBAYARAN_ID) FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE T.STATUSSELESAI = 1 AND TIPEPEMBAYARAN = '" & Replace(rs!TIPEPEMBAYARAN & "", "'", "''") & "' "
            If tp = "X" Or tp = "Y" Then
                query = query + "AND T.STATUSPOSTING = 0 "
            Else
                query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
            End If
            If savar25 <> "" Then
                query = query + "AND KASIR_ID = '" + savar25 + "' "
            End If
            query = query + "GROUP BY TIPEPEMBAYARAN ORDER BY TIPEPEMBAYARAN "
            SQLCommand(conn, rs2, query)
            If Not rs2.EOF Then
                qfoc = IA(rs2(0).Value)
            End If
            If rs!TIPEPEMBAYARAN = "FOC" Then
                ' For the plain "FOC" type, completed transactions that have no PEMBAYARAN row at
                ' all are added to the count. This query has no KASIR_ID clause, so those
                ' transactions count for every cashier.
                query = "select count(transaksi.transaksi_id) from transaksi left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id where ISNULL(pembayaran.transaksi_id,'') = '' and statusselesai = 1 "
                If tp = "X" Or tp = "Y" Then
                    query = query + "AND STATUSPOSTING = 0 "
                Else
                    query = query + "AND STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
                End If
                SQLCommand(conn, rs2, query)
                If Not rs2.EOF Then
                    qfoc = qfoc + IA(rs2(0).Value)
                End If
            End If

            ' This query and the next add the value of detail and package lines, after DISKON, of
            ' transactions paid with this type where the payment was zero. As an aggregate without
            ' GROUP BY it always returns one row, so rs2 is read without an EOF check. Neither
            ' query filters on KASIR_ID.
            query = "select sum((jumlah * harga) * (1 - (diskon / 100))) from transaksidetail left join transaksi on transaksidetail.transaksi_id = transaksi.transaksi_id left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id where transaksi.statusselesai = 1 AND TIPEPEMBAYARAN = '" & Replace(rs!TIPEPEMBAYARAN & "", "'", "''") & "' "
            query = query + "and pembayaran.jumlahbayar = 0 "
            If tp = "X" Or tp = "Y" Then
                query = query + "AND transaksi.STATUSPOSTING = 0 "
            Else
                query = query + "AND transaksi.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
            End If
            SQLCommand(conn, rs2, query)
            qfocamount = qfocamount + IA(rs2(0).Value)

            query = "select sum((jumlah * harga) * (1 - (diskon / 100))) from transaksipaketdetail left join transaksi on transaksipaketdetail.transaksi_id = transaksi.transaksi_id left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id where transaksi.statusselesai = 1 AND TIPEPEMBAYARAN = '" & Replace(rs!TIPEPEMBAYARAN & "", "'", "''") & "' "
            query = query + "and pembayaran.jumlahbayar = 0 "
            If tp = "X" Or tp = "Y" Then
                query = query + "AND transaksi.STATUSPOSTING = 0 "
            Else
                query = query + "AND transaksi.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
            End If
            SQLCommand(conn, rs2, query)
            qfocamount = qfocamount + IA(rs2(0).Value)


            ' The type name is escaped before insertion because it goes into a SQL literal; qfoc
            ' and qfocamount are formatted as numbers.
            query = "INSERT INTO PRINT (FIELD01, FIELD15,FIELD16, FIELD20) VALUES ('" & Replace(rs!TIPEPEMBAYARAN & "", "'", "''") & "'," & qfoc & "," & qfocamount & ",1)"
            conn_temp.Execute(query)

            rs.Move(1)
        End While

        ' qrefund accumulates the amounts of CASH, CARD and MISC. categories, and becomes the
        ' TotalCollection parameter. VOUCHER and FOC amounts are left out of it.
        Dim qrefund As Double = 0.0
        ' This pass has no FOC exclusion. Every payment type, grouped together with its CHARGE
        ' from TIPEPEMBAYARAN, is rolled up into a category line in PRINT with FIELD20 = 3.
        query = "SELECT PEMBAYARAN.TIPEPEMBAYARAN, CHARGE, SUM(PEMBAYARAN.JUMLAHBAYAR) BAYAR FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID LEFT JOIN TIPEPEMBAYARAN ON PEMBAYARAN.TIPEPEMBAYARAN = TIPEPEMBAYARAN.TIPEPEMBAYARAN WHERE T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        query = query + "GROUP BY PEMBAYARAN.TIPEPEMBAYARAN, CHARGE ORDER BY PEMBAYARAN.TIPEPEMBAYARAN"
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            Dim savarjumlahrefund As Double = 0.0
            Dim savarnilai As Double = IA(rs!BAYAR)
            Dim savarjenispembayar As String
            savarjenispembayar = ""
            ' The category tests are substring matches checked in order, so the first hit wins. A
            ' type containing both "V." and "CASH" becomes VOUCHER. A name matching none of the
            ' tests becomes MISC.
            If IP(rs!TIPEPEMBAYARAN).ToString.IndexOf("V.") >= 0 Then
                savarjenispembayar = "VOUCHER"
            ElseIf IP(rs!TIPEPEMBAYARAN).ToString.IndexOf("CASH") >= 0 Or IP(rs!TIPEPEMBAYARAN).ToString.IndexOf("TUNAI") >= 0 Then
                savarjenispembayar = "CASH"
                qrefund = qrefund + IA(rs!BAYAR)
            ElseIf IP(rs!TIPEPEMBAYARAN).ToString.IndexOf("CREDIT") >= 0 Or IP(rs!TIPEPEMBAYARAN).ToString.IndexOf("DEBIT") >= 0 Then
                savarjenispembayar = "CARD"
                qrefund = qrefund + IA(rs!BAYAR)
            ElseIf IP(rs!TIPEPEMBAYARAN).ToString.IndexOf("FOC") >= 0 Then
                savarjenispembayar = "FOC"
            Else
                savarjenispembayar = "MISC."
                qrefund = qrefund + IA(rs!BAYAR)
            End If
            ' CASH categories keep a count of 0; the others count distinct payment IDs of the
            ' type, including zero and negative payments.
            If savarjenispembayar <> "CASH" Then
                query = "SELECT COUNT(DISTINCT PEMBAYARAN.PEMBAYARAN_ID) FROM PEMBAYARAN LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID WHERE T.STATUSSELESAI = 1 AND TIPEPEMBAYARAN = '" & Replace(rs!TIPEPEMBAYARAN & "", "'", "''") & "' "
                If tp = "X" Or tp = "Y" Then
                    query = query + "AND T.STATUSPOSTING = 0 "
                Else
                    query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
                End If
                If savar25 <> "" Then
                    query = query + "AND KASIR_ID = '" + savar25 + "' "
                End If
                query = query + "GROUP BY TIPEPEMBAYARAN ORDER BY TIPEPEMBAYARAN "
                SQLCommand(conn, rs2, query)
                If Not rs2.EOF Then
                    savarjumlahrefund = IA(rs2(0).Value)
                End If
            End If
            ' For FOC, the zero-payment item value is added the same way as in the FOC loop above.
            ' Here it lands in the category's amount.
            If savarjenispembayar = "FOC" Then
                query = "select sum((jumlah * harga) * (1 - (diskon / 100))) from transaksidetail left join transaksi on transaksidetail.transaksi_id = transaksi.transaksi_id left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id where transaksi.statusselesai = 1 AND TIPEPEMBAYARAN = '" & Replace(rs!TIPEPEMBAYARAN & "", "'", "''") & "' "
                query = query + "and pembayaran.jumlahbayar = 0 "
                If tp = "X" Or tp = "Y" Then
                    query = query + "AND transaksi.STATUSPOSTING = 0 "
                Else
                    query = query + "AND transaksi.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
                End If
                SQLCommand(conn, rs2, query)
                If Not rs2.EOF Then
                    savarnilai = savarnilai + IA(rs2(0).Value)
                End If
                query = "select sum((jumlah * harga) * (1 - (diskon / 100))) from transaksipaketdetail left join transaksi on transaksipaketdetail.transaksi_id = transaksi.transaksi_id left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id where transaksi.statusselesai = 1 AND TIPEPEMBAYARAN = '" & Replace(rs!TIPEPEMBAYARAN & "", "'", "''") & "' "
                query = query + "and pembayaran.jumlahbayar = 0 "
                If tp = "X" Or tp = "Y" Then
                    query = query + "AND transaksi.STATUSPOSTING = 0 "
                Else
                    query = query + "AND transaksi.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
                End If
                SQLCommand(conn, rs2, query)
                If Not rs2.EOF Then
                    savarnilai = savarnilai + IA(rs2(0).Value)
                End If
            End If
            ' This is an upsert keyed on the category label. For example, types "DEBIT A" and
            ' "CREDIT B" both map to CARD: the first inserts the CARD row with its count and
            ' amount, and the second adds its own to that row.
            query = "SELECT * FROM PRINT WHERE FIELD01 = '" & savarjenispembayar & "' AND FIELD20 = 3 "
            SQLCommand(conn_temp, rs2, query)
            If Not rs2.EOF Then
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & savarjumlahrefund & " , FIELD16 = FIELD16 + " & savarnilai & " WHERE FIELD01 = '" & savarjenispembayar & "' AND FIELD20 = 3 "
                conn_temp.Execute(query)
            Else
                query = "INSERT INTO PRINT (FIELD01, FIELD15,FIELD16, FIELD20) VALUES ('" & savarjenispembayar & "'," & savarjumlahrefund & "," & savarnilai & ",3)"
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While
        ' iaii numbers the FIELD20 = 2 rows from 1 in order of first insertion. Later blocks use
        ' FIELD19 as the key to update a row they find by label, so the counter must keep climbing
        ' across all the group and size blocks.
        Dim iaii As Integer = 1


        ' Item quantities are summed per group that does not end in " PROMO". HARGA is the literal
        ' 0, so these rows carry no amount. NOT LIKE is not true for a NULL GRUP, so transactions
        ' without detail lines, or items without a group, drop out.
        query = "SELECT GRUP, SUM(TD.JUMLAH), 0 HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE GRUP NOT LIKE '% PROMO' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        ' Grouping also by STATUSFOC can return the same GRUP twice, once for FOC lines and once
        ' for the rest. The lookup below then merges the second into the first row.
        query = query + "GROUP BY GRUP, STATUSFOC "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & Replace(rs!GRUP & "", "'", "''") & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF Then
                ' A new group takes the next iaii as its FIELD19 and FIELD02 = 'SALES'; the
                ' counter moves only on insert, not on update.
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) VALUES ('" & Replace(rs!GRUP & "", "'", "''") & "','SALES'," & IA(rs(1).Value) & "," & IA(rs(2).Value) & "," & iaii & ",2)"
                conn_temp.Execute(query)
                iaii = iaii + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs(1).Value) & " " _
                    & ", FIELD16 = FIELD16 + " & IA(rs(2).Value) & " " _
                    & "WHERE FIELD19 = " & IA(rs2!FIELD19) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        ' Promo groups get their own rows labelled 'PROMO'. Each MASTERBARANG row in MX whose NAMA
        ' equals the item name with 'PROMO' removed repeats that line in the sum, because the left
        ' join multiplies matching rows.
        query = "SELECT MB.GRUP, SUM(TD.JUMLAH), 0 HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID LEFT JOIN MASTERBARANG MX ON REPLACE(MB.NAMA,'PROMO','') = MX.NAMA WHERE MB.GRUP LIKE '% PROMO' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' " _
            & " AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        query = query + "GROUP BY MB.GRUP "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & Replace(rs!GRUP & "", "'", "''") & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) VALUES ('" & Replace(rs!GRUP & "", "'", "''") & "','PROMO'," & IA(rs(1).Value) & "," & IA(rs(2).Value) & "," & iaii & ",2)"
                conn_temp.Execute(query)
                iaii = iaii + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs(1).Value) & " " _
                    & ", FIELD16 = FIELD16 + " & IA(rs(2).Value) & " " _
                    & "WHERE FIELD19 = " & IA(rs2!FIELD19) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        ' Fixed-size package items count as size R when their name contains "[R" and ends with
        ' "R]". The backslash escapes "[" because SQL Server LIKE treats it as a character-class
        ' bracket. For example, "LATTE [R]" matches and "LATTE [REG]" does not. The computed HARGA
        ' zeroes FOC lines through ABS(STATUSFOC - 1), which is 1 for STATUSFOC 0 and 0 for 1, but
        ' only the quantity is stored.
        query = "SELECT 'SIZE [R]' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE MB.STATUSOPENITEM = 0 AND MB.NAMA like '%\[R%' escape '\' AND NAMA like '%R\]' escape '\' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If

        SQLCommand(conn, rs, query)
        ' With no GROUP BY this query returns exactly one row, so a 'SIZE [R]' line is created
        ' even when no item matches. The open-item pass below relies on that row existing, so it
        ' can add to it with UPDATE.
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs!GRUP & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) VALUES ('" & rs!GRUP & "','SIZE'," & IA(rs(1).Value) & ",0," & iaii & ",2)"
                conn_temp.Execute(query)
                iaii = iaii + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs(1).Value) & " " _
                    & "WHERE FIELD19 = " & IA(rs2!FIELD19) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        ' Size L repeats the R logic with "[L" and "L]", creating or extending the 'SIZE [L]'
        ' line.
        query = "SELECT 'SIZE [L]' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE MB.STATUSOPENITEM = 0 AND MB.NAMA like '%\[L%' escape '\' AND NAMA like '%L\]' escape '\' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs!GRUP & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) VALUES ('" & rs!GRUP & "','SIZE'," & IA(rs(1).Value) & ",0," & iaii & ",2)"
                conn_temp.Execute(query)
                iaii = iaii + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs(1).Value) & " " _
                    & "WHERE FIELD19 = " & IA(rs2!FIELD19) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While


        ' Two separate SqlConnections are needed because the outer reader rs100 stays open on the
        ' first while each lookup reader rs10 runs on the second. A SqlConnection without multiple
        ' active result sets allows only one open reader at a time.
        Dim sqlrs1 As New SqlConnection("Data Source=" & IPServer & "\SQLEXPRESS;Initial Catalog=settleUP;User Id=root;Password=YOUR_PASSWORD;")
        Dim sqlrs2 As New SqlConnection("Data Source=" & IPServer & "\SQLEXPRESS;Initial Catalog=settleUP;User Id=root;Password=YOUR_PASSWORD;")
        Dim rs100, rs10 As SqlDataReader
        ' Open-item package lines (STATUSOPENITEM = 1) are read one by one and not summed. Their
        ' size comes from the parent item named in OpenItem, not from their own name.
        query = "SELECT MB.MASTERBARANG_ID, (TD.JUMLAH), (TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE MB.STATUSOPENITEM = 1 AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand2(sqlrs1, rs100, query)
        ' For each line, the parent named by IndukBarang_ID is tested for the R pattern and then
        ' the L pattern. A match adds that line's JUMLAH, rs100.Item(1), to the matching size row.
        While rs100.Read
            'R
            query = "SELECT 'SIZE [R]' GRUP FROM OpenItem LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID  WHERE OpenItem.MasterBarang_ID = '" & Replace(rs100.Item("MASTERBARANG_ID") & "", "'", "''") & "' " _
                & "AND O.NAMA like '%\[R%' escape '\' AND O.NAMA like '%R\]' escape '\' "
            SQLCommand2(sqlrs2, rs10, query)

            If rs10.Read Then
                query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs10.Item("GRUP") & "' "
                SQLCommand(conn_temp, rs2, query)
                If rs2.EOF Then
                    query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) VALUES ('" & rs10.Item("GRUP") & "','SIZE'," & IA(rs100.Item(1)) & ",0," & iaii & ",2)"
                    conn_temp.Execute(query)
                    iaii = iaii + 1
                Else
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs100.Item(1)) & " " _
                       & "WHERE FIELD19 = " & IA(rs2!FIELD19) & " AND FIELD20 = 2 "
                    conn_temp.Execute(query)
                End If
            End If
            ' rs10 must be closed before sqlrs2 runs the next lookup, since the connection cannot
            ' start a second command while this reader is open.
            rs10.Close()

            'L
            query = "SELECT 'SIZE [L]' GRUP FROM OpenItem LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID  WHERE OpenItem.MasterBarang_ID = '" & Replace(rs100.Item("MASTERBARANG_ID") & "", "'", "''") & "' " _
                & "AND O.NAMA like '%\[L%' escape '\' AND O.NAMA like '%L\]' escape '\' "
            SQLCommand2(sqlrs2, rs10, query)

            If rs10.Read Then
                query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs10.Item("GRUP") & "' "
                SQLCommand(conn_temp, rs2, query)
                If rs2.EOF Then
                    query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) VALUES ('" & rs10.Item("GRUP") & "','SIZE'," & IA(rs100.Item(1)) & ",0," & iaii & ",2)"
                    conn_temp.Execute(query)
                    iaii = iaii + 1
                Else
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs100.Item(1)) & " " _
                       & "WHERE FIELD19 = " & IA(rs2!FIELD19) & " AND FIELD20 = 2 "
                    conn_temp.Execute(query)
                End If
            End If
            rs10.Close()
        End While
        rs100.Close()

        ' The NET SIZE blocks repeat the size counts with STATUSFOC = 0, so FOC lines are
        ' excluded. They write separate 'NET SIZE [R]' and 'NET SIZE [L]' rows labelled 'NET
        ' SIZE'.
        query = "SELECT 'NET SIZE [R]' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE STATUSFOC = 0 AND MB.STATUSOPENITEM = 0 AND MB.NAMA like '%\[R%' escape '\' AND NAMA like '%R\]' escape '\' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs!GRUP & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) VALUES ('" & rs!GRUP & "','NET SIZE'," & IA(rs(1).Value) & ",0," & iaii & ",2)"
                conn_temp.Execute(query)
                iaii = iaii + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs(1).Value) & " " _
                    & "WHERE FIELD19 = " & IA(rs2!FIELD19) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        query = "SELECT 'NET SIZE [L]' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE STATUSFOC = 0 AND MB.STATUSOPENITEM = 0 AND MB.NAMA like '%\[L%' escape '\' AND NAMA like '%L\]' escape '\' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs!GRUP & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) VALUES ('" & rs!GRUP & "','NET SIZE'," & IA(rs(1).Value) & ",0," & iaii & ",2)"
                conn_temp.Execute(query)
                iaii = iaii + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs(1).Value) & " " _
                    & "WHERE FIELD19 = " & IA(rs2!FIELD19) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        ' 'NET SNACK' counts non-FOC, non-open items from regular detail lines (not packages)
        ' whose group is SNACK, and it is also filed under FIELD02 'NET SIZE'.
        query = "SELECT 'NET SNACK' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE STATUSFOC = 0 AND MB.STATUSOPENITEM = 0 AND MB.GRUP = 'SNACK' AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs!GRUP & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) VALUES ('" & rs!GRUP & "','NET SIZE'," & IA(rs(1).Value) & ",0," & iaii & ",2)"
                conn_temp.Execute(query)
                iaii = iaii + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs(1).Value) & " " _
                    & "WHERE FIELD19 = " & IA(rs2!FIELD19) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While


        ' Non-FOC open-item package lines are mapped through their parent's name onto the NET SIZE
        ' rows, exactly as in the earlier open-item pass.
        query = "SELECT MB.MASTERBARANG_ID, (TD.JUMLAH), (TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID WHERE STATUSFOC = 0 AND MB.STATUSOPENITEM = 1 AND T.STATUSSELESAI = 1 "
        If tp = "X" Or tp = "Y" Then
            query = query + "AND T.STATUSPOSTING = 0 "
        Else
            query = query + "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" + Format_Date(dari) + "' "
        End If
        If savar25 <> "" Then
            query = query + "AND KASIR_ID = '" + savar25 + "' "
        End If
        SQLCommand2(sqlrs1, rs100, query)
        While rs100.Read
            query = "SELECT 'NET SIZE [R]' GRUP FROM OpenItem LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID  WHERE OpenItem.MasterBarang_ID = '" & Replace(rs100.Item("MASTERBARANG_ID") & "", "'", "''") & "' " _
                & "AND O.NAMA like '%\[R%' escape '\' AND O.NAMA like '%R\]' escape '\' "
            SQLCommand2(sqlrs2, rs10, query)

            If rs10.Read Then
                query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs10.Item("GRUP") & "' "
                SQLCommand(conn_temp, rs2, query)
                If rs2.EOF Then
                    query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) VALUES ('" & rs10.Item("GRUP") & "','NET SIZE'," & IA(rs100.Item(1)) & ",0," & iaii & ",2)"
                    conn_temp.Execute(query)
                    iaii = iaii + 1
                Else
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs100.Item(1)) & " " _
                    & "WHERE FIELD19 = " & IA(rs2!FIELD19) & " AND FIELD20 = 2 "
                    conn_temp.Execute(query)
                End If
            End If
            rs10.Close()

            query = "SELECT 'NET SIZE [L]' GRUP FROM OpenItem LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID  WHERE OpenItem.MasterBarang_ID = '" & Replace(rs100.Item("MASTERBARANG_ID") & "", "'", "''") & "' " _
                & "AND O.NAMA like '%\[L%' escape '\' AND O.NAMA like '%L\]' escape '\' "
            SQLCommand2(sqlrs2, rs10, query)

            If rs10.Read Then
                query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs10.Item("GRUP") & "' "
                SQLCommand(conn_temp, rs2, query)
                If rs2.EOF Then
                    query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) VALUES ('" & rs10.Item("GRUP") & "','NET SIZE'," & IA(rs100.Item(1)) & ",0," & iaii & ",2)"
                    conn_temp.Execute(query)
                    iaii = iaii + 1
                Else
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs100.Item(1)) & " " _
                    & "WHERE FIELD19 = " & IA(rs2!FIELD19) & " AND FIELD20 = 2 "
                    conn_temp.Execute(query)
                End If
            End If
            rs10.Close()
        End While
        rs100.Close()
        ' Both SqlConnections are closed only here, after both open-item passes have finished with
        ' them.
        sqlrs1.Close()
        sqlrs2.Close()

        query = "SELECT TOP 1 FIELD01 FROM PRINT "
        SQLCommand(conn_temp, rs3, query)

        ' Report_ZReport is used through its ReportDocument base so its text objects and
        ' parameters can be reached by name.
        Dim cryRpt As ReportDocument
        Dim report As New Report_ZReport

        Dim txtNama As TextObject
        Dim Paradisc As New ParameterDiscreteValue
        Dim paravalues As New ParameterValues

        cryRpt = report
        txtNama = CType(cryRpt.ReportDefinition.ReportObjects.Item("TextTanggal"), TextObject)
        ' The Date values are turned into text by VB's implicit conversion, so the format follows
        ' the current culture. The range suffix compares full DateTime values, so equal days with
        ' different times still show as a range.
        txtNama.Text = dari.Date
        If dari <> sampai Then
            txtNama.Text = txtNama.Text + " s.d. " + sampai.Date
        End If

        ' Every report parameter is fed through the same ParameterDiscreteValue and
        ' ParameterValues objects, each given a new value and applied right away. A renamed
        ' parameter in the report definition makes the name lookup fail at run time.
        Paradisc.Value = savar2
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("ItemSales").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar3
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("ItemSalesRp").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar4
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("PendingSales").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar5
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("PendingSalesRp").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar6
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("refundSales").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar7
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("refundSalesRp").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar8
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("itemDisc").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar9
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("itemDiscRp").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar10
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("itemVoucher").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar13
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("itemVoucherRp").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar12
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("billDisc").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar11
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("billDiscRp").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar14
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("focItems").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar15
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("focItemsRp").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar23
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("focBill").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar24
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("focBillRp").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar16
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("totalSales").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar17
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("dineIn").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar18
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("dineInRp").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar19
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("takeAway").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar20
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("takeAwayRp").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar21
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("tax").ApplyCurrentValues(paravalues)

        Paradisc.Value = savar22
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("service").ApplyCurrentValues(paravalues)


        Paradisc.Value = savar1
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("TotalCovers").ApplyCurrentValues(paravalues)

        Paradisc.Value = savararguest
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("TotalAvgCovers").ApplyCurrentValues(paravalues)

        ' TotalCollection is qrefund, the sum of CASH, CARD and MISC. payment totals from the
        ' category loop.
        Paradisc.Value = qrefund
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("TotalCollection").ApplyCurrentValues(paravalues)

        ' The month-to-date total covers completed transactions from the first day of sampai's
        ' month through sampai, whatever the posting status or cashier. For example, a sampai on
        ' the 15th sums days 1 to 15.
        query = "select sum(total) from transaksi where month(tanggalout) = " & Month(sampai) & " and year(tanggalout) = " & Year(sampai) & " AND STATUSSELESAI = 1 " _
                & "AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" + Format_Date(sampai) + "' "
        SQLCommand(conn, rs, query)
        Paradisc.Value = IA(rs(0).Value)
        paravalues.Add(Paradisc)
        cryRpt.DataDefinition.ParameterFields("MTD").ApplyCurrentValues(paravalues)

        ' The stock lines use stock-count records dated today (Now.Date), not dari or sampai, so
        ' reprinting an older report shows today's counts.
        query = "select sd.jumlah, sd.beda, masterbarang.nama from stokopnamedetail sd " & _
       "left join stokopname s on sd.stokopname_id = s.stokopname_id left join barang on sd.barang_id = barang.barang_id " & _
       "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where CONVERT(VARCHAR(10),tanggal, 20) = '" + Format_Date(Now.Date) + "' "

        SQLCommand(conn, rs, query)
        If Not rs.EOF Then

            ' Stock is "1" when at least one stock-count detail exists for today and empty
            ' otherwise.
            Paradisc.Value = "1"
            paravalues.Add(Paradisc)
            cryRpt.DataDefinition.ParameterFields("Stock").ApplyCurrentValues(paravalues)

            While Not rs.EOF
                ' Each item is stored as its name with the absolute difference in brackets; for
                ' example, beda -3 becomes "NAME = [3]". Only the first column carries data; the
                ' rest are blank or zero.
                query = "INSERT INTO PIUTANG_TEMPORARY VALUES ('" & Replace(rs!Nama & "", "'", "''") & " = [" & Math.Abs(IA(rs!beda)) & "]','','',0,0,0,0,0,0)"
                conn_temp.Execute(query)
                rs.Move(1)
            End While

        Else
            Paradisc.Value = ""
            paravalues.Add(Paradisc)
            cryRpt.DataDefinition.ParameterFields("Stock").ApplyCurrentValues(paravalues)
        End If

        query = "SELECT TOP 1 NAMA FROM PIUTANG_TEMPORARY "
        SQLCommand(conn_temp, rs3, query)
        ' The last bill is the latest completed transaction on sampai's day by tanggalout. It is
        ' not filtered by cashier or posting status.
        query = "select top 1 transaksi_id, idhari, tanggalout from transaksi where CONVERT(VARCHAR(10),tanggalout, 20) = '" + Format_Date(sampai) + "' and statusselesai = 1 order by tanggalout desc "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            Paradisc.Value = rs!idhari
            paravalues.Add(Paradisc)
            cryRpt.DataDefinition.ParameterFields("LastBill").ApplyCurrentValues(paravalues)

            ' HH gives 24-hour time, so an afternoon bill shows as 14:05:09 rather than 2:05:09.
            Paradisc.Value = Format(CDate(rs!tanggalout), "HH:mm:ss")
            paravalues.Add(Paradisc)
            cryRpt.DataDefinition.ParameterFields("LastTime").ApplyCurrentValues(paravalues)

            ' When a bill has several payments, the type of the first row this unordered query
            ' returns is shown.
            query = "select tipepembayaran from pembayaran where transaksi_id = '" & Replace(rs!transaksi_id & "", "'", "''") & "' "
            SQLCommand(conn, rs2, query)
            If Not rs2.EOF Then
                Paradisc.Value = rs2!tipepembayaran
            Else
                Paradisc.Value = ""
            End If
            paravalues.Add(Paradisc)
            cryRpt.DataDefinition.ParameterFields("LastPayment").ApplyCurrentValues(paravalues)
        Else
            ' With no completed bill on sampai's day, all three last-bill parameters are set to
            ' empty strings so that none is left without a value.
            Paradisc.Value = ""
            paravalues.Add(Paradisc)
            cryRpt.DataDefinition.ParameterFields("LastBill").ApplyCurrentValues(paravalues)
            Paradisc.Value = ""
            paravalues.Add(Paradisc)
            cryRpt.DataDefinition.ParameterFields("LastTime").ApplyCurrentValues(paravalues)
            Paradisc.Value = ""
            paravalues.Add(Paradisc)
            cryRpt.DataDefinition.ParameterFields("LastPayment").ApplyCurrentValues(paravalues)
        End If

        txtNama = CType(cryRpt.ReportDefinition.ReportObjects.Item("Text1"), TextObject)
        ' The title is the mode letter plus "-Report ". When a cashier is chosen, the name given
        ' by the caller is appended, not the ID used in the queries.
        txtNama.Text = tp + "-Report "
        If kasir <> "" Then
            txtNama.Text = txtNama.Text + " (" + kasir + ")"
        End If

        ' Only the first BRANCH row is used; with no row TextBranch keeps its designer text.
        query = "SELECT * FROM BRANCH "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            Dim txtObj As TextObject
            txtObj = CType(cryRpt.ReportDefinition.ReportObjects.Item("TextBranch"), TextObject)
            txtObj.Text = rs!NAME & vbCrLf & rs!ADDRESS
        End If


        ' The panel is shown and raised before the report is bound, so the viewer is on top when
        ' it renders.
        PanelPrint.Visible = True
        PanelPrint.BringToFront()

        CRViewer1.ReportSource = cryRpt

        ' The wait cursor is reset only here, so an exception anywhere above leaves it showing.
        Me.Cursor = Cursors.Default
    End Sub

End Class
