' Builds an end-of-day sales summary for the current date and hands it to a desktop mail client
' for sending. SendEmail reads today's finished, posted transactions, their item lines, package
' lines and payments from the main database through conn, and totals them in local variables. It
' stages per-payment, per-collection-category and per-item-group rows in a PRINT table reached
' through conn_temp, marking each row's section in FIELD20. It then reads those staged rows back,
' section by section, to assemble the message body. Finally it triggers the spreadsheet export,
' the unsold-items step and a log entry, and starts the mail client in compose mode with the body
' and two attachments; ComposeArgumentValue prepares every free-text value placed into that
' command line.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Public Class FormPenjualan
    Inherits Form

    ''' <summary>
    ''' Takes no parameters and relies on form-level state: query is the shared SQL text buffer,
    ''' conn and conn_temp are the main and staging connections, and IPServer names the server for
    ''' the two SqlClient connections opened later. PRINT must be emptied before any staging insert.
    ''' Every staging pass must finish before the body is read back, because later passes add into
    ''' rows that earlier passes created.
    ''' </summary>
    Sub SendEmail()
        ' strfile holds the spreadsheet file name that is attached to the mail, and f accumulates
        ' the whole message body text.
        Dim strfile As String, f As String

        Dim AverageBill As Double
        Dim conn2 As SqlConnection, conn3 As SqlConnection
        ' j holds the cover total, the summed JUMLAHORANG, kept as a Double; i numbers the
        ' item-group rows staged in section 2.
        Dim i As Integer, j As Double

        ' rs drives each top-level query, rs2 serves the lookups nested inside loops over rs so
        ' that rs keeps the rows being walked, and rs3 reads staged rows back while the body is
        ' built.
        Dim rs As New ADODB.Recordset, rs2 As New ADODB.Recordset
        Dim rs3 As New ADODB.Recordset

        query = "select info3 from branch"
        SQLCommand(conn, rs, query)
        ' The recipient list lives in the info3 column of the first BRANCH row. An empty value
        ' ends the method before the user is asked anything, so no staging, export or log entry
        ' happens.
        If rs.Fields("info3").Value = "" Then Exit Sub
        ' Declining the prompt also returns at once and leaves PRINT holding whatever an earlier
        ' run staged.
        If AskMsgBoxEmail("Do you want to send it to email?") = False Then Exit Sub

        Dim splitstring As String, letters As String, resultsplit As Char(), Email As String
        Dim TotalOpen As Double, DineInAmount As Double, TotalAmount As Double
        Dim DiscountIt As Double, DiscountLunas As Double
        Dim DiscountToko As Double, DiscountEmp As Double, ExpenseIt As Double, ExpenseLunas As Double
        Dim ToGoAmount As Double, ToGoTotal As Double
        Dim path As String, myshell As Int32, Gunakan As Double, packetTotal As Double, FOC As Double
        Dim FOCAmount As Double, Voucher As Double, VoucherAmount As Double, AutoVoucher As Double
        Dim AutoVoucherAmount As Double, TotalCollectionAmount As Double
        Dim reader1 As SqlDataReader, reader2 As SqlDataReader, Item As Double, Criteria As String
        Dim NetCoverAmount As Double, NetTaxAmount As Double, SubTotal As Double, TotalItem As Double
        Dim NetGuest As Double, VoucherQty As Double, NetVoucherQty As Double, VoucherPayment As Double

        Email = ""
        ' The separator set comes from vbNewLine, which is the two characters CR and LF, so either
        ' character on its own splits the text.
        letters = vbNewLine
        resultsplit = letters.ToCharArray
        ' Because CR and LF each split, every line break yields an empty piece between them; the
        ' <> "" test drops those pieces and any blank lines. For example, two addresses on
        ' separate lines give the pieces address one, empty, address two, which join to address
        ' one;address two.
        For Each splitstring In IP(rs.Fields("info3").Value).Split(resultsplit)
            If splitstring <> "" Then
                If Email <> "" Then Email = Email + ";"
                Email = Email + splitstring
            End If
        Next
        ' Now.Date is turned into text with the current culture's date format, so the subject
        ' follows the machine's regional settings. The branch name and address are appended only
        ' when BRANCH returns a row.
        Dim Subject As String = "Report " & Now.Date & " "
        f = ""
        query = "SELECT * FROM BRANCH "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            Subject = Subject & rs.Fields("NAME").Value & " - " & rs.Fields("ADDRESS").Value
        End If
        ' Clears every staged row from earlier runs. The upsert passes below look rows up by
        ' FIELD01 and FIELD19, so leftover rows would be added into instead of replaced.
        conn_temp.Execute("DELETE FROM PRINT")

        ' Every accumulator starts at zero; each is later either assigned from a query result or
        ' added to.
        Item = 0
        TotalItem = 0
        TotalOpen = 0
        TotalAmount = 0
        ExpenseIt = 0
        ExpenseLunas = 0
        DiscountIt = 0
        DiscountLunas = 0
        AutoVoucherAmount = 0
        VoucherAmount = 0
        DiscountToko = 0
        DiscountEmp = 0
        FOC = 0
        FOCAmount = 0
        VoucherQty = 0
        VoucherPayment = 0
        packetTotal = 0
        DineInAmount = 0
        NetGuest = 0
        ToGoAmount = 0
        ToGoTotal = 0
        NetTaxAmount = 0
        NetCoverAmount = 0
        j = 0
        AverageBill = 0


        ' The daily queries share one filter. STATUSSELESAI = 1 and STATUSPOSTING = 1 select
        ' finished, posted transactions. CONVERT(VARCHAR(10), tanggalout, 20) cuts the date-time
        ' down to its yyyy-mm-dd part, which matches only if Format_Date returns today's date in
        ' that same text form. This query sums JUMLAHORANG into j, the cover count used for TOTAL
        ' COVER and for the per-cover average.
        query = "SELECT  SUM(JUMLAHORANG) FROM TRANSAKSI " & _
            " WHERE STATUSSELESAI = 1 AND STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        ' An aggregate SELECT without GROUP BY always returns exactly one row, so this EOF test
        ' and the similar ones after it pass even when no line matched. In that case the sum is
        ' NULL and is passed to IA as it is.
        If rs.EOF = False Then
            j = IA(rs.Fields(0).Value) 'TotalCover
        End If
        'total item 
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Regular item lines: Item takes the summed quantity and TotalItem the summed quantity
        ' times price. Lines with HARGA = 0 are left out. Negative-quantity lines are included and
        ' reduce both sums.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            Item = IA(rs.Fields(0).Value)
            TotalItem = IA(rs.Fields(1).Value)
        End If
        'total item 
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Package lines add their full amount to TotalItem but no quantity here; the quantity
        ' comes from the next query, which counts only STATUSMAIN = 1 package lines. Example: a
        ' package with one main line at 30000 and two component lines at 5000 each, all of
        ' quantity 1, adds 40000 to TotalItem and 1 to Item.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            TotalItem = TotalItem + IA(rs.Fields(1).Value)
        End If
        'total item utama
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND STATUSMAIN = 1 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            ' Only package lines flagged STATUSMAIN = 1 reach Item, so component lines never add
            ' to the item quantity.
            Item = Item + IA(rs.Fields(0).Value)
        End If

        'Open Item
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 0 AND HARGA <> 0 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Open figures come from unfinished transactions (STATUSSELESAI = 0) dated today. Unlike
        ' the finished figures, these have no posting filter.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            TotalOpen = IA(rs.Fields(0).Value)
            TotalAmount = IA(rs.Fields(1).Value)
        End If
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 0 AND HARGA <> 0 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            TotalOpen = TotalOpen + IA(rs.Fields(0).Value)
            TotalAmount = TotalAmount + IA(rs.Fields(1).Value)
        End If

        'Expense IT 
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND JUMLAH < 0 AND HARGA <> 0 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            ' Only negative-quantity lines are summed here, and both sums are negated so the
            ' figures come out positive: a line of -2 at 5000 gives ExpenseIt 2 and ExpenseLunas
            ' 10000.
            ExpenseIt = IA(rs.Fields(0).Value) * -1
            ExpenseLunas = IA(rs.Fields(1).Value) * -1
        End If
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND T.STATUSSELESAI = 1 AND JUMLAH < 0 AND HARGA <> 0 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            ' Negative package lines are negated and added the same way, quantity and amount both.
            ExpenseIt = ExpenseIt + (IA(rs.Fields(0).Value) * -1)
            ExpenseLunas = ExpenseLunas + (IA(rs.Fields(1).Value) * -1)
        End If

        'tax
        query = "SELECT SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(1+(SERVICE/100))*(PPN1/100)) " & _
            ", SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(SERVICE/100)) " & _
            "FROM TRANSAKSI T, TRANSAKSIDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Tax is computed on each line after both percentage discounts and after service has been
        ' added; the second column is the service part alone. FOC lines are excluded. Example: 2 ×
        ' 50000 = 100000; DISKON 10 leaves 90000; DISCOUNT 0 keeps 90000; SERVICE 5 gives 4500 of
        ' service; PPN1 10 applied to 94500 gives 9450 of tax.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            NetTaxAmount = IA(rs.Fields(0).Value)
            NetCoverAmount = IA(rs.Fields(1).Value)
        End If
        query = "SELECT SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(1+(SERVICE/100))*(PPN1/100)) " & _
            ", SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(SERVICE/100)) " & _
            "FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            NetTaxAmount = NetTaxAmount + IA(rs.Fields(0).Value)
            NetCoverAmount = NetCoverAmount + IA(rs.Fields(1).Value)
        End If

        'discount IT
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISKON/100))) FROM TRANSAKSI T, TRANSAKSIDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND DISKON <> 0 AND DISCOUNT = 0 AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' This discount bucket takes only lines with DISKON set and DISCOUNT zero. Its amount is
        ' quantity × price × DISKON%, so 3 × 20000 at DISKON 10 adds 3 to DiscountIt and 6000 to
        ' DiscountLunas. Lines that carry both percentages fall only into the DISCOUNT bucket
        ' below.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            DiscountIt = IA(rs.Fields(0).Value)
            DiscountLunas = IA(rs.Fields(1).Value)
        End If
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISKON/100))) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND DISKON <> 0 AND DISCOUNT = 0 AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            DiscountIt = DiscountIt + IA(rs.Fields(0).Value)
            DiscountLunas = DiscountLunas + IA(rs.Fields(1).Value)
        End If

        'discount
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISCOUNT/100))) FROM TRANSAKSI T, TRANSAKSIDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND (DISCOUNT <> 0) AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Lines with any DISCOUNT percentage: DiscountToko collects the quantity and DiscountEmp
        ' the amount, quantity × price × DISCOUNT%. That amount is taken on the undiscounted
        ' price, not on the price after DISKON.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            DiscountToko = IA(rs.Fields(0).Value)
            DiscountEmp = IA(rs.Fields(1).Value)
        End If
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISCOUNT/100))) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND (DISCOUNT <> 0) AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' As with Item and TotalItem, package amounts here come from every package line, while the
        ' package quantity, in the next query, comes only from STATUSMAIN = 1 lines.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            DiscountEmp = DiscountEmp + IA(rs.Fields(1).Value)
        End If
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA*((DISCOUNT/100))) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND (DISCOUNT <> 0) AND STATUSFOC = 0 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND STATUSMAIN = 1 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            DiscountToko = DiscountToko + IA(rs.Fields(0).Value)
        End If

        'FOC
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 1 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Free lines (STATUSFOC = 1) are valued at full price: FOC is the quantity and FOCAmount
        ' the value. Package amounts come from all lines and package quantity from main lines
        ' only. Both totals are later subtracted in TOTAL SALES.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            FOC = IA(rs.Fields(0).Value)
            FOCAmount = IA(rs.Fields(1).Value)
        End If
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 1 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            FOCAmount = FOCAmount + IA(rs.Fields(1).Value)
        End If
        query = "SELECT SUM(JUMLAH), SUM(JUMLAH*HARGA) FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD " & _
            "WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID AND STATUSFOC = 1 AND T.STATUSSELESAI = 1 AND HARGA <> 0 AND STATUSMAIN = 1 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            FOC = FOC + IA(rs.Fields(0).Value)
        End If

        'Packet
        query = "SELECT SUM(TOTAL) FROM TRANSAKSI T WHERE TRANSAKSI_ID <> '' AND T.STATUSSELESAI = 1 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Sums TOTAL over today's finished, posted transactions; the TRANSAKSI_ID <> '' test
        ' leaves out rows with an empty id.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            packetTotal = IA(rs.Fields(0).Value)
        End If

        'Dine In
        query = "SELECT COUNT(*), SUM(TOTAL) FROM TRANSAKSI T WHERE STATUSDINEIN = 1 AND T.STATUSSELESAI = 1 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Despite their names, DineInAmount and ToGoAmount receive transaction counts, while
        ' NetGuest and ToGoTotal receive the summed TOTAL values. The counts give TOTAL BILL and
        ' the divisor of the per-bill average; the sums give its numerator.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            DineInAmount = IA(rs.Fields(0).Value)
            NetGuest = IA(rs.Fields(1).Value)
        End If
        query = "SELECT COUNT(*), SUM(TOTAL) FROM TRANSAKSI T WHERE STATUSDINEIN = 0 AND T.STATUSSELESAI = 1 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            ToGoAmount = IA(rs.Fields(0).Value)
            ToGoTotal = IA(rs.Fields(1).Value)
        End If

        'voucher payment
        query = "SELECT COUNT(*), SUM(PEMBAYARAN.JUMLAHBAYAR) FROM PEMBAYARAN " & _
            "LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID " & _
            "WHERE TIPEPEMBAYARAN LIKE '%LEDGER%' AND T.STATUSSELESAI = 1 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' The LEFT JOIN acts as an inner join here because the WHERE clause tests columns of T,
        ' which are NULL for payments without a transaction, so those payments drop out; the same
        ' holds for every payment query below. Payment types containing LEDGER give a count and a
        ' summed amount.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            VoucherQty = IA(rs.Fields(0).Value)
            VoucherPayment = IA(rs.Fields(1).Value)
        End If

        ' First pass over today's payments, grouped by type and ordered by type name, leaving out
        ' types whose first three characters are FOC.
        query = "SELECT PEMBAYARAN.TIPEPEMBAYARAN, SUM(PEMBAYARAN.JUMLAHBAYAR) BAYAR " & _
            "FROM PEMBAYARAN " & _
            "LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID " & _
            "WHERE T.STATUSSELESAI = 1 AND SUBSTRING(PEMBAYARAN.TIPEPEMBAYARAN,1,3) <> 'FOC' AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        query = query & "GROUP BY PEMBAYARAN.TIPEPEMBAYARAN ORDER BY PEMBAYARAN.TIPEPEMBAYARAN "
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            AutoVoucher = 0 : Voucher = 0
            ' The CHARGE value in TIPEPEMBAYARAN decides which pass writes a type. Single quotes
            ' in the type name are doubled, so a name with an apostrophe still forms a valid
            ' literal. A type with no TIPEPEMBAYARAN row keeps Voucher at 0.
            query = "SELECT CHARGE FROM TIPEPEMBAYARAN WHERE TIPEPEMBAYARAN = '" & rs.Fields("TIPEPEMBAYARAN").Value.ToString.Replace("'", "''") & "' "
            SQLCommand(conn, rs2, query)
            If rs2.EOF = False Then
                Voucher = IA(rs2.Fields("CHARGE").Value)
            End If

            'Insert Data
            If Voucher = 0 Then
                ' Types with CHARGE 0 are staged as payment rows (FIELD20 = 1), with the paid
                ' total in FIELD16 and FIELD15 left at the AutoVoucher reset value of 0. FIELD20
                ' marks the report section throughout: 1 for payments, 2 for item groups and 3 for
                ' collection categories.
                query = "INSERT INTO PRINT (FIELD01, FIELD15,FIELD16, FIELD20) " & _
                        "VALUES ('" & rs.Fields("TIPEPEMBAYARAN").Value.ToString.Replace("'", "''") & "'," & AutoVoucher & "," & IA(rs.Fields("BAYAR").Value) & ",1)"
                conn_temp.Execute(query)
            End If

            ' Advances to the next type; without this step the loop would keep processing the same
            ' record forever.
            rs.Move(1)
        End While

        ' Second pass over the identical grouped query, so these rows are staged after all the
        ' CHARGE 0 rows. A type with a negative CHARGE is written by neither pass.
        query = "SELECT PEMBAYARAN.TIPEPEMBAYARAN, SUM(PEMBAYARAN.JUMLAHBAYAR) BAYAR " & _
            "FROM PEMBAYARAN " & _
            "LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID " & _
            "WHERE T.STATUSSELESAI = 1 AND SUBSTRING(PEMBAYARAN.TIPEPEMBAYARAN,1,3) <> 'FOC' AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        query = query & "GROUP BY PEMBAYARAN.TIPEPEMBAYARAN ORDER BY PEMBAYARAN.TIPEPEMBAYARAN "
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            AutoVoucher = 0 : Voucher = 0
            query = "SELECT CHARGE FROM TIPEPEMBAYARAN WHERE TIPEPEMBAYARAN = '" & rs.Fields("TIPEPEMBAYARAN").Value.ToString.Replace("'", "''") & "' "
            SQLCommand(conn, rs2, query)
            If rs2.EOF = False Then
                Voucher = IA(rs2.Fields("CHARGE").Value)
            End If

            'Insert Data
            If Voucher > 0 Then
                ' For CHARGE > 0 types, the quantity is the number of distinct payment records
                ' with a positive amount. When no such record exists, this grouped query returns
                ' no row and AutoVoucher stays 0.
                query = "SELECT COUNT(DISTINCT PEMBAYARAN.PEMBAYARAN_ID) FROM PEMBAYARAN " & _
                        "LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID " & _
                        "WHERE T.STATUSSELESAI = 1 AND PEMBAYARAN.JUMLAHBAYAR >0 AND TIPEPEMBAYARAN = '" & rs.Fields("TIPEPEMBAYARAN").Value.ToString.Replace("'", "''") & "' " & _
                        "AND T.STATUSPOSTING = 1 " & _
                        "AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
                query = query & "GROUP BY TIPEPEMBAYARAN ORDER BY TIPEPEMBAYARAN "
                SQLCommand(conn, rs2, query)
                If rs2.EOF = False Then
                    AutoVoucher = IA(rs2.Fields(0).Value)
                End If
                query = "INSERT INTO PRINT (FIELD01, FIELD15,FIELD16, FIELD20) " & _
                        "VALUES ('" & rs.Fields("TIPEPEMBAYARAN").Value.ToString.Replace("'", "''") & "'," & AutoVoucher & "," & IA(rs.Fields("BAYAR").Value) & ",1)"
                conn_temp.Execute(query)

                ' VoucherAmount collects the amount of every CHARGE > 0 type; it is printed as
                ' Item Voucher and subtracted in TOTAL SALES. AutoVoucherAmount is reassigned in
                ' the FOC loop below, so the total built here never reaches the body.
                AutoVoucherAmount = AutoVoucherAmount + AutoVoucher
                VoucherAmount = VoucherAmount + IA(rs.Fields("BAYAR").Value)
            End If

            rs.Move(1)
        End While

        ' FOC payment types: each row's amount starts from what was actually paid and then gains
        ' the value of goods on transactions settled with this type at zero.
        query = "SELECT PEMBAYARAN.TIPEPEMBAYARAN, SUM(PEMBAYARAN.JUMLAHBAYAR) BAYAR " & _
            "FROM PEMBAYARAN " & _
            "LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID " & _
            "WHERE T.STATUSSELESAI = 1 AND SUBSTRING(PEMBAYARAN.TIPEPEMBAYARAN,1,3) = 'FOC' AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        query = query & "GROUP BY PEMBAYARAN.TIPEPEMBAYARAN ORDER BY PEMBAYARAN.TIPEPEMBAYARAN "
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            AutoVoucher = 0
            ' Reset for each FOC type to that type's paid sum, which discards the total built in
            ' the second pass.
            AutoVoucherAmount = IA(rs.Fields("BAYAR").Value)
            ' Counts the distinct payment records of this type, whether or not any amount was
            ' paid.
            query = "SELECT COUNT(DISTINCT PEMBAYARAN.PEMBAYARAN_ID) FROM PEMBAYARAN " & _
                    "LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID " & _
                    "WHERE T.STATUSSELESAI = 1 AND TIPEPEMBAYARAN = '" & rs.Fields("TIPEPEMBAYARAN").Value.ToString.Replace("'", "''") & "' " & _
                    "AND T.STATUSPOSTING = 1 " & _
                    "AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
            query = query & "GROUP BY TIPEPEMBAYARAN ORDER BY TIPEPEMBAYARAN "
            SQLCommand(conn, rs2, query)
            If rs2.EOF = False Then
                AutoVoucher = IA(rs2.Fields(0).Value)
            End If
            ' Only the type named exactly FOC also counts today's finished, posted transactions
            ' that have no payment row at all. For those, the left join leaves
            ' pembayaran.transaksi_id NULL, and ISNULL turns it into '' for the test. They add to
            ' the quantity but not to the amount.
            If rs.Fields("TIPEPEMBAYARAN").Value = "FOC" Then
                query = "select count(transaksi.transaksi_id) from transaksi " & _
                        "left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id " & _
                        "where ISNULL(pembayaran.transaksi_id,'') = '' and statusselesai = 1 AND STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
                SQLCommand(conn, rs2, query)
                If rs2.EOF = False Then
                    AutoVoucher = AutoVoucher + IA(rs2.Fields(0).Value)
                End If
            End If

            ' Adds the value after DISKON of detail lines on transactions paid with this type
            ' where the payment amount is 0. Example: a type with BAYAR 0 and one such transaction
            ' of 2 × 15000 at DISKON 10 gets a row amount of 27000. This aggregate has no GROUP
            ' BY, so it always returns a row and is read without an EOF test.
            query = "select sum((jumlah * harga) * (1 - (diskon / 100))) " & _
                    "from transaksidetail " & _
                    "left join transaksi on transaksidetail.transaksi_id = transaksi.transaksi_id " & _
                    "left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id " & _
                    "where transaksi.statusselesai = 1 " & _
                    "AND TIPEPEMBAYARAN = '" & rs.Fields("TIPEPEMBAYARAN").Value.ToString.Replace("'", "''") & "' " & _
                    "and pembayaran.jumlahbayar = 0 " & _
                    "AND STATUSPOSTING = 1 " & _
                    "AND transaksi.STATUSPOSTING = 1 " & _
                    "AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
            SQLCommand(conn, rs2, query)
            AutoVoucherAmount = AutoVoucherAmount + IA(rs2.Fields(0).Value)

            ' Adds the same value from package lines, so a zero-paid transaction contributes both
            ' its detail lines and its package lines.
            query = "select sum((jumlah * harga) * (1 - (diskon / 100))) " & _
                    "from transaksipaketdetail " & _
                    "left join transaksi on transaksipaketdetail.transaksi_id = transaksi.transaksi_id " & _
                    "left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id " & _
                    "where transaksi.statusselesai = 1 " & _
                    "AND TIPEPEMBAYARAN = '" & rs.Fields("TIPEPEMBAYARAN").Value.ToString.Replace("'", "''") & "' " & _
                    "and pembayaran.jumlahbayar = 0 " & _
                    "AND STATUSPOSTING = 1 " & _
                    "AND transaksi.STATUSPOSTING = 1 " & _
                    "AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
            SQLCommand(conn, rs2, query)
            AutoVoucherAmount = AutoVoucherAmount + IA(rs2.Fields(0).Value)

            'Insert Data
            query = "INSERT INTO PRINT (FIELD01, FIELD15,FIELD16, FIELD20) " & _
                    "VALUES ('" & rs.Fields("TIPEPEMBAYARAN").Value.ToString.Replace("'", "''") & "'," & AutoVoucher & "," & AutoVoucherAmount & ",1)"
            ' FOC rows also go into the payment section. FIELD15 holds the payment count plus any
            ' unpaid transactions, and FIELD16 holds the combined amount.
            conn_temp.Execute(query)

            rs.Move(1)
        End While

        ' Gunakan collects what was paid under CASH, CARD and MISC. categories and is printed as
        ' TOTAL COLLECTION - FOC; VOUCHER and FOC categories stay out of it.
        Gunakan = 0
        'Total Collection
        query = "SELECT PEMBAYARAN.TIPEPEMBAYARAN, CHARGE, SUM(PEMBAYARAN.JUMLAHBAYAR) BAYAR " & _
            "FROM PEMBAYARAN " & _
            "LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID " & _
            "LEFT JOIN TIPEPEMBAYARAN ON PEMBAYARAN.TIPEPEMBAYARAN = TIPEPEMBAYARAN.TIPEPEMBAYARAN " & _
            "WHERE T.STATUSSELESAI = 1 AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Groups by type and by its CHARGE, so each type yields one row per joined charge value.
        ' This pass covers all types, FOC included.
        query = query & "GROUP BY PEMBAYARAN.TIPEPEMBAYARAN, CHARGE ORDER BY PEMBAYARAN.TIPEPEMBAYARAN"
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            SubTotal = 0
            ' Despite its name, NetVoucherQty holds an amount: it starts from the paid sum, and
            ' FOC categories add the value of zero-paid goods to it.
            NetVoucherQty = IA(rs.Fields("BAYAR").Value)
            Criteria = ""
            ' The checks are case-sensitive substring tests run in order, and the first match
            ' wins. A name containing V. is VOUCHER even if it also contains CASH, and a name with
            ' both CASH and FOC lands in CASH; anything unmatched becomes MISC.
            If IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString.IndexOf("V.") >= 0 Then
                Criteria = "VOUCHER"
            ElseIf IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString.IndexOf("CASH") >= 0 Or IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString.IndexOf("TUNAI") >= 0 Then
                Criteria = "CASH"
                Gunakan = Gunakan + IA(rs.Fields("BAYAR").Value)
            ElseIf IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString.IndexOf("CREDIT") >= 0 Or IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString.IndexOf("DEBIT") >= 0 Then
                Criteria = "CARD"
                Gunakan = Gunakan + IA(rs.Fields("BAYAR").Value)
            ElseIf IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString.IndexOf("FOC") >= 0 Then
                Criteria = "FOC"
            Else
                Criteria = "MISC."
                Gunakan = Gunakan + IA(rs.Fields("BAYAR").Value)
            End If
            ' Cash categories get no count, which is why the body prints CASH without a Qty. Every
            ' other category records the distinct payment count for its type.
            If Criteria <> "CASH" Then
                query = "SELECT COUNT(DISTINCT PEMBAYARAN.PEMBAYARAN_ID) FROM PEMBAYARAN " & _
                        "LEFT JOIN TRANSAKSI T ON PEMBAYARAN.TRANSAKSI_ID = T.TRANSAKSI_ID " & _
                        "WHERE T.STATUSSELESAI = 1 AND TIPEPEMBAYARAN = '" & rs.Fields("TIPEPEMBAYARAN").Value.ToString.Replace("'", "''") & "' " & _
                        "AND T.STATUSPOSTING = 1 " & _
                        "AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
                query = query & "GROUP BY TIPEPEMBAYARAN ORDER BY TIPEPEMBAYARAN "
                SQLCommand(conn, rs2, query)
                If rs2.EOF = False Then
                    SubTotal = IA(rs2.Fields(0).Value)
                End If
            End If

            If Criteria = "FOC" Then
                ' FOC categories add the value after DISKON of goods on zero-paid transactions,
                ' first from detail lines and then from package lines, using the same per-line
                ' formula as the FOC payment rows.
                query = "select sum((jumlah * harga) * (1 - (diskon / 100))) " & _
                        "from transaksidetail " & _
                        "left join transaksi on transaksidetail.transaksi_id = transaksi.transaksi_id " & _
                        "left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id " & _
                        "where transaksi.statusselesai = 1 " & _
                        "AND TIPEPEMBAYARAN = '" & rs.Fields("TIPEPEMBAYARAN").Value.ToString.Replace("'", "''") & "' " & _
                        "and pembayaran.jumlahbayar = 0 " & _
                        "AND transaksi.STATUSPOSTING = 1 " & _
                        "AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
                SQLCommand(conn, rs2, query)
                If rs2.EOF = False Then
                    NetVoucherQty = NetVoucherQty + IA(rs2.Fields(0).Value)
                End If
                query = "select sum((jumlah * harga) * (1 - (diskon / 100))) " & _
                        "from transaksipaketdetail " & _
                        "left join transaksi on transaksipaketdetail.transaksi_id = transaksi.transaksi_id " & _
                        "left join pembayaran on transaksi.transaksi_id = pembayaran.transaksi_id " & _
                        "where transaksi.statusselesai = 1 " & _
                        "AND TIPEPEMBAYARAN = '" & rs.Fields("TIPEPEMBAYARAN").Value.ToString.Replace("'", "''") & "' " & _
                        "and pembayaran.jumlahbayar = 0 " & _
                        "AND transaksi.STATUSPOSTING = 1 " & _
                        "AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
                SQLCommand(conn, rs2, query)
                If rs2.EOF = False Then
                    NetVoucherQty = NetVoucherQty + IA(rs2.Fields(0).Value)
                End If
            End If

            ' Section 3 rows are upserted by category: the first type of a category inserts the
            ' row and later types add their count and amount to it. Example: CASH paying 500000
            ' and TUNAI paying 200000 end as one CASH row of 700000. Criteria is always one of
            ' five fixed literals, so it needs no quote doubling.
            query = "SELECT * FROM PRINT WHERE FIELD01 = '" & Criteria & "' AND FIELD20 = 3 "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF = False Then
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & SubTotal & _
                        " , FIELD16 = FIELD16 + " & NetVoucherQty & _
                        " WHERE FIELD01 = '" & Criteria & "' AND FIELD20 = 3 "
                conn_temp.Execute(query)
            Else
                query = "INSERT INTO PRINT (FIELD01, FIELD15,FIELD16, FIELD20) " & _
                        "VALUES ('" & Criteria & "'," & SubTotal & "," & NetVoucherQty & ",3)"
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        ' i numbers the section 2 rows in FIELD19. Each insert takes the current value and then
        ' increments it, so the first staged group is 1 and the next is 2; updates find their row
        ' by this number.
        i = 1
        'Data Itemnya 
        'Item non promo 
        query = "SELECT GRUP, SUM(TD.JUMLAH), 0 HARGA " & _
            "FROM TRANSAKSI T " & _
            "LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & _
            "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
            "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "WHERE GRUP NOT LIKE '% PROMO' AND T.STATUSSELESAI = 1 "
        query = query & "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        query = query & "GROUP BY GRUP, STATUSFOC "
        ' Non-promo groups: NOT LIKE '% PROMO' keeps groups that do not end in a space followed by
        ' PROMO, and NULL groups drop out because the comparison is unknown. Grouping also by
        ' STATUSFOC can return two rows for one group, free and charged. The first of them inserts
        ' a row under the heading SALES and the second adds its quantity to that row.
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            ' Finds any existing section 2 row by group name; the update branch then addresses
            ' that row by the FIELD19 value read here.
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs.Fields("GRUP").Value.ToString.Replace("'", "''") & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF = True Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                "VALUES ('" & rs.Fields("GRUP").Value.ToString.Replace("'", "''") & "','SALES'," & IA(rs.Fields(1).Value) & "," & IA(rs.Fields(2).Value) & "," & i & ",2)"
                conn_temp.Execute(query)
                i = i + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                        ", FIELD16 = FIELD16 + " & IA(rs.Fields(2).Value) & " " & _
                        "WHERE FIELD19 = " & IA(rs2.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        'promo 
        query = "SELECT MB.GRUP, SUM(TD.JUMLAH), 0 HARGA " & _
            "FROM TRANSAKSI T " & _
            "LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & _
            "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
            "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "LEFT JOIN MASTERBARANG MX ON REPLACE(MB.NAMA,'PROMO','') = MX.NAMA " & _
            "WHERE MB.GRUP LIKE '% PROMO' AND T.STATUSSELESAI = 1 "
        query = query & "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        query = query & "GROUP BY MB.GRUP "
        ' Promo groups come back one row each because grouping is by group only, and they are
        ' staged under the heading PROMO. If a section 2 row already has the same name, the
        ' quantity is added to it whatever heading that row carries.
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs.Fields("GRUP").Value.ToString.Replace("'", "''") & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF = True Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                "VALUES ('" & rs.Fields("GRUP").Value.ToString.Replace("'", "''") & "','PROMO'," & IA(rs.Fields(1).Value) & "," & IA(rs.Fields(2).Value) & "," & i & ",2)"
                conn_temp.Execute(query)
                i = i + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                        ", FIELD16 = FIELD16 + " & IA(rs.Fields(2).Value) & " " & _
                        "WHERE FIELD19 = " & IA(rs2.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        'sizing total 
        query = "SELECT 'SIZE [R]' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA " & _
            "FROM TRANSAKSI T " & _
            "LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & _
            "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
            "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "WHERE MB.STATUSOPENITEM = 0 AND MB.NAMA like '%\[R%' escape '\' AND NAMA like '%R\]' escape '\' AND T.STATUSSELESAI = 1 "
        query = query & "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Sums package lines of regular items (STATUSOPENITEM = 0) whose name contains [R and ends
        ' with R], such as a name ending in [R]. The backslash escape makes the bracket literal,
        ' since in T-SQL LIKE a bracket opens a character set. With no GROUP BY, one SIZE [R] row
        ' is always staged, even when no line matches. Only the quantity is stored, so the HARGA
        ' column is not written.
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs.Fields("GRUP").Value & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF = True Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                "VALUES ('" & rs.Fields("GRUP").Value & "','SIZE'," & IA(rs.Fields(1).Value) & ",0," & i & ",2)"
                conn_temp.Execute(query)
                i = i + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                        "WHERE FIELD19 = " & IA(rs2.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        'sizing total 
        query = "SELECT 'SIZE [L]' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA " & _
            "FROM TRANSAKSI T " & _
            "LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & _
            "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
            "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "WHERE MB.STATUSOPENITEM = 0 AND MB.NAMA like '%\[L%' escape '\' AND NAMA like '%L\]' escape '\' AND T.STATUSSELESAI = 1 "
        query = query & "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' The same as above for the [L ... L] name tag, staged as SIZE [L].
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs.Fields("GRUP").Value & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF = True Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                "VALUES ('" & rs.Fields("GRUP").Value & "','SIZE'," & IA(rs.Fields(1).Value) & ",0," & i & ",2)"
                conn_temp.Execute(query)
                i = i + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                        "WHERE FIELD19 = " & IA(rs2.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        ' Two SqlClient connections to the settleUP catalog on the SQL Express instance at
        ' IPServer are needed because reader1 stays open on conn2 while each of its rows runs
        ' lookups through reader2. A SqlConnection allows only one open data reader at a time
        ' unless multiple active result sets are enabled.
        conn2 = New SqlClient.SqlConnection("Data Source=" & IPServer & "\SQLEXPRESS;Initial Catalog=settleUP;User Id=YOUR_USER;Password=YOUR_PASSWORD;")
        conn3 = New SqlClient.SqlConnection("Data Source=" & IPServer & "\SQLEXPRESS;Initial Catalog=settleUP;User Id=YOUR_USER;Password=YOUR_PASSWORD;")

        query = "SELECT MB.MASTERBARANG_ID, (TD.JUMLAH), (TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA " & _
            "FROM TRANSAKSI T " & _
            "LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & _
            "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
            "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "WHERE MB.STATUSOPENITEM = 1 AND T.STATUSSELESAI = 1 "
        query = query & "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Open items (STATUSOPENITEM = 1) are read line by line instead of summed, because their
        ' size comes from the parent item that OpenItem links through IndukBarang_ID, not from
        ' their own name.
        SQLCommand2(conn2, reader1, query)
        While reader1.Read
            ' When the parent's name carries the [R ... R] tag, the line's quantity (column 1,
            ' TD.JUMLAH) goes to the SIZE [R] row. The aggregate above has already created that
            ' row, so this normally takes the update branch.
            query = "SELECT 'SIZE [R]' GRUP FROM OpenItem LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID " & _
                    " WHERE OpenItem.MasterBarang_ID = '" & reader1.Item("MASTERBARANG_ID").ToString.Replace("'", "''") & "' " & _
                    "AND O.NAMA like '%\[R%' escape '\' AND O.NAMA like '%R\]' escape '\' "
            SQLCommand2(conn3, reader2, query)
            If reader2.Read Then
                query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & reader2.Item("GRUP") & "' "
                SQLCommand(conn_temp, rs2, query)
                If rs2.EOF = True Then
                    query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                    "VALUES ('" & reader2.Item("GRUP") & "','SIZE'," & IA(reader1.Item(1)) & ",0," & i & ",2)"
                    conn_temp.Execute(query)
                    i = i + 1
                Else
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(reader1.Item(1)) & " " & _
                            "WHERE FIELD19 = " & IA(rs2.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                    conn_temp.Execute(query)
                End If
            End If

            ' This check runs independently of the [R] test, so a parent whose name carries both
            ' tags adds the quantity to both rows.
            query = "SELECT 'SIZE [L]' GRUP FROM OpenItem LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID " & _
                    " WHERE OpenItem.MasterBarang_ID = '" & reader1.Item("MASTERBARANG_ID").ToString.Replace("'", "''") & "' " & _
                    "AND O.NAMA like '%\[L%' escape '\' AND O.NAMA like '%L\]' escape '\' "
            SQLCommand2(conn3, reader2, query)
            If reader2.Read Then
                query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & reader2.Item("GRUP") & "' "
                SQLCommand(conn_temp, rs2, query)
                If rs2.EOF = True Then
                    query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                    "VALUES ('" & reader2.Item("GRUP") & "','SIZE'," & IA(reader1.Item(1)) & ",0," & i & ",2)"
                    conn_temp.Execute(query)
                    i = i + 1
                Else
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(reader1.Item(1)) & " " & _
                            "WHERE FIELD19 = " & IA(rs2.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                    conn_temp.Execute(query)
                End If
            End If
        End While
 

        'net sizing total 
        query = "SELECT 'NET SIZE [R]' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T " & _
            "LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & _
            "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
            "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "WHERE STATUSFOC = 0 AND MB.STATUSOPENITEM = 0 AND MB.NAMA like '%\[R%' escape '\' AND NAMA like '%R\]' escape '\' AND T.STATUSSELESAI = 1 "
        query = query & "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' NET SIZE rows repeat the size totals with STATUSFOC = 0, which leaves out free lines. As
        ' with the gross size rows, each aggregate always stages one row.
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs.Fields("GRUP").Value & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF = True Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                "VALUES ('" & rs.Fields("GRUP").Value & "','NET SIZE'," & IA(rs.Fields(1).Value) & ",0," & i & ",2)"
                conn_temp.Execute(query)
                i = i + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                      "WHERE FIELD19 = " & IA(rs2.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        'net sizing total 
        query = "SELECT 'NET SIZE [L]' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T " & _
            "LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & _
            "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
            "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "WHERE STATUSFOC = 0 AND MB.STATUSOPENITEM = 0 AND MB.NAMA like '%\[L%' escape '\' AND NAMA like '%L\]' escape '\' AND T.STATUSSELESAI = 1 "
        query = query & "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs.Fields("GRUP").Value & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF = True Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                "VALUES ('" & rs.Fields("GRUP").Value & "','NET SIZE'," & IA(rs.Fields(1).Value) & ",0," & i & ",2)"
                conn_temp.Execute(query)
                i = i + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                      "WHERE FIELD19 = " & IA(rs2.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        'total snack
        query = "SELECT 'NET SNACK' GRUP, SUM(TD.JUMLAH), SUM(TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA FROM TRANSAKSI T " & _
            "LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & _
            "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
            "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "WHERE STATUSFOC = 0 AND MB.STATUSOPENITEM = 0 AND MB.GRUP = 'SNACK' AND T.STATUSSELESAI = 1 "
        query = query & "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Snack totals come from regular detail lines, not package lines, of non-free, non-open
        ' items in the group SNACK. The row is named NET SNACK but filed under the heading NET
        ' SIZE, so it prints among the net size rows.
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & rs.Fields("GRUP").Value & "' "
            SQLCommand(conn_temp, rs2, query)
            If rs2.EOF = True Then
                query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                "VALUES ('" & rs.Fields("GRUP").Value & "','NET SIZE'," & IA(rs.Fields(1).Value) & ",0," & i & ",2)"
                conn_temp.Execute(query)
                i = i + 1
            Else
                query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields(1).Value) & " " & _
                      "WHERE FIELD19 = " & IA(rs2.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                conn_temp.Execute(query)
            End If
            rs.Move(1)
        End While

        'open item utama
        query = "SELECT MB.MASTERBARANG_ID, (TD.JUMLAH), (TD.JUMLAH * (TD.HARGA * ABS(STATUSFOC - 1)) * (1-(TD.DISKON/100))) HARGA " & _
            "FROM TRANSAKSI T " & _
            "LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & _
            "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
            "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "WHERE STATUSFOC = 0 AND MB.STATUSOPENITEM = 1 AND T.STATUSSELESAI = 1 "
        query = query & "AND T.STATUSPOSTING = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & Format_Date(Now.Date) & "' "
        ' Net counterpart of the open-item loop: only non-free open-item lines are read, and each
        ' is routed to NET SIZE [R] or NET SIZE [L] by its parent's name tag. conn2 is used again
        ' here after the first reader loop has read to its end.
        SQLCommand2(conn2, reader1, query)
        While reader1.Read
            query = "SELECT 'NET SIZE [R]' GRUP FROM OpenItem LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID " & _
                    " WHERE OpenItem.MasterBarang_ID = '" & reader1.Item("MASTERBARANG_ID").ToString.Replace("'", "''") & "' " & _
                    "AND O.NAMA like '%\[R%' escape '\' AND O.NAMA like '%R\]' escape '\' "
            SQLCommand2(conn3, reader2, query)
            If reader2.Read Then
                query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & reader2.Item("GRUP") & "' "
                SQLCommand(conn_temp, rs2, query)
                If rs2.EOF = True Then
                    query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                    "VALUES ('" & reader2.Item("GRUP") & "','NET SIZE'," & IA(reader1.Item(1)) & ",0," & i & ",2)"
                    conn_temp.Execute(query)
                    i = i + 1
                Else
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(reader1.Item(1)) & " " & _
                            "WHERE FIELD19 = " & IA(rs2.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                    conn_temp.Execute(query)
                End If
            End If
            query = "SELECT 'NET SIZE [L]' GRUP FROM OpenItem LEFT JOIN MasterBarang O ON OpenItem.IndukBarang_ID = O.MasterBarang_ID " & _
                    " WHERE OpenItem.MasterBarang_ID = '" & reader1.Item("MASTERBARANG_ID").ToString.Replace("'", "''") & "' " & _
                    "AND O.NAMA like '%\[L%' escape '\' AND O.NAMA like '%L\]' escape '\' "
            SQLCommand2(conn3, reader2, query)
            If reader2.Read Then
                query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD01 = '" & reader2.Item("GRUP") & "' "
                SQLCommand(conn_temp, rs2, query)
                If rs2.EOF = True Then
                    query = "INSERT INTO PRINT (FIELD01,FIELD02, FIELD15,FIELD16, FIELD19, FIELD20) " & _
                    "VALUES ('" & reader2.Item("GRUP") & "','NET SIZE'," & IA(reader1.Item(1)) & ",0," & i & ",2)"
                    conn_temp.Execute(query)
                    i = i + 1
                Else
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(reader1.Item(1)) & " " & _
                            "WHERE FIELD19 = " & IA(rs2.Fields("FIELD19").Value) & " AND FIELD20 = 2 "
                    conn_temp.Execute(query)
                End If
            End If
        End While
        ' Both SqlClient connections are closed only after both open-item loops have finished; the
        ' main and staging connections stay open.
        conn2.Close()
        conn3.Close()
        'End open item 

        '-------------------- Send Email 
        f = Subject & vbNewLine & vbNewLine
        ' After the subject line and a blank line, Item and TotalItem are printed, combining
        ' detail lines with the package lines counted above.
        f = f & "Item Sales : [Qty = " & Item & ", Amount = " & Angka(TotalItem) & "]" & vbNewLine
        ' Discount, voucher, FOC, tax and service lines appear only when their amount is nonzero,
        ' so a day without any of them prints just Item Sales and the totals.
        If DiscountLunas <> 0 Then
            f = f & "Item Discount : [Amount = " & Angka(DiscountLunas) & "]" & vbNewLine
        End If
        If VoucherAmount <> 0 Then
            f = f & "Item Voucher : [Amount = " & Angka(VoucherAmount) & "]" & vbNewLine
        End If
        If FOCAmount <> 0 Then
            f = f & "Item FOC : [Qty = " & FOC & ", Amount = " & Angka(FOCAmount) & "]" & vbNewLine
        End If
        If NetTaxAmount <> 0 Then
            f = f & "Tax : Amount = " & Angka(NetTaxAmount) & "]" & vbNewLine
        End If
        If NetCoverAmount <> 0 Then
            f = f & "Service : Amount = " & Angka(NetCoverAmount) & "]" & vbNewLine
        End If
        f = f & vbNewLine
        ' The TOTAL SALES quantity is Item minus the free quantity. The amount adds tax and
        ' service to item sales, then subtracts the DISKON-only discount, the free goods and the
        ' CHARGE > 0 payment types. Example: 1000000 + 90000 + 45000 - 20000 - 30000 - 50000 =
        ' 1035000. DiscountEmp, the DISCOUNT-based amount, is not part of this figure.
        f = f & "TOTAL SALES : [Qty = " & Item - FOC & ", Amount = " & Angka(TotalItem + NetTaxAmount + NetCoverAmount - DiscountLunas - FOCAmount - VoucherAmount) & "]" & vbNewLine
        f = f & vbNewLine
        f = f & "---Payment---" & vbNewLine
        ' Payment section: each staged FIELD20 = 1 row prints its type and amount; the count held
        ' in FIELD15 is not shown here.
        query = "SELECT * FROM PRINT WHERE FIELD20 = 1 ORDER BY FIELD02 "
        SQLCommand(conn_temp, rs3, query)
        While rs3.EOF = False
            f = f & rs3.Fields("field01").Value & " : [Amount = " & Angka(rs3.Fields("field16").Value) & "]" & vbNewLine
            rs3.Move(1)
        End While
        f = f & vbNewLine

        f = f & "---Collection---" & vbNewLine
        TotalCollectionAmount = 0
        ' total collection

        query = "SELECT * FROM PRINT WHERE FIELD20 = 3 ORDER BY FIELD02 "
        ' Collection section: CASH prints its amount only, because no count was collected for it.
        ' TotalCollectionAmount sums FIELD16 over all categories, VOUCHER and FOC included,
        ' whereas Gunakan, printed below, leaves those two out and counts only paid amounts.
        SQLCommand(conn_temp, rs3, query)
        While rs3.EOF = False
            If rs3.Fields("field01").Value <> "CASH" Then
                f = f & rs3.Fields("field01").Value & " : [Qty = " & rs3.Fields("field15").Value & ", Amount = " & Angka(rs3.Fields("field16").Value) & "]" & vbNewLine
            Else
                f = f & rs3.Fields("field01").Value & " : [Amount = " & Angka(rs3.Fields("field16").Value) & "]" & vbNewLine
            End If
            TotalCollectionAmount = TotalCollectionAmount + rs3.Fields("field16").Value
            rs3.Move(1)
        End While
        f = f & vbNewLine
        f = f & "TOTAL COLLECTION : [Amount = " & Angka(TotalCollectionAmount) & "]" & vbNewLine
        f = f & "TOTAL COLLECTION - FOC : [Amount = " & Angka(Gunakan) & "]" & vbNewLine

        ' Item-group section: one heading for each distinct FIELD02 (SALES, PROMO, SIZE, NET
        ' SIZE), each followed by its rows. FIELD02 always holds one of those literals, so it goes
        ' into the inner query without quote doubling.
        query = "SELECT FIELD02 FROM PRINT WHERE FIELD20 = 2 GROUP BY FIELD02"
        SQLCommand(conn_temp, rs3, query)
        While rs3.EOF = False
            f = f & vbNewLine
            f = f & rs3.Fields("FIELD02").Value & vbNewLine
            query = "SELECT * FROM PRINT WHERE FIELD20 = 2 AND FIELD02 = '" & rs3.Fields("FIELD02").Value & "' "
            SQLCommand(conn_temp, rs2, query)
            While rs2.EOF = False
                f = f & rs2.Fields("field01").Value & " : [Qty = " & rs2.Fields("field15").Value
                ' An Amount is printed only for a nonzero FIELD16. Size and net size rows are
                ' staged with 0 there, so they show their quantity only.
                If rs2.Fields("field16").Value <> 0 Then
                    f = f & ", Amount = " & Angka(rs2.Fields("field16").Value)
                End If
                f = f & "]" & vbNewLine
                rs2.Move(1)
            End While
            rs3.Move(1)
        End While

        f = f & vbNewLine
        ' DineInAmount and ToGoAmount are bill counts, so TOTAL BILL is their sum; TOTAL COVER is
        ' the JUMLAHORANG total held in j.
        f = f & "Dine In : [Qty = " & DineInAmount & "]" & vbNewLine
        f = f & "Take Away : [Qty = " & ToGoAmount & "]" & vbNewLine
        f = f & vbNewLine
        f = f & "TOTAL BILL : [Qty = " & DineInAmount + ToGoAmount & "]" & vbNewLine
        f = f & "TOTAL COVER : [Qty = " & j & "]" & vbNewLine

        'AverageBill
        If DineInAmount + ToGoAmount = 0 Then
            ' With no bills, the average is printed as 0 and the division is never attempted.
            f = f & "AVG BILL : [Amount = 0]" & vbNewLine
        Else
            ' Average per bill: the summed TOTAL values of both kinds divided by the bill count,
            ' then passed through CInt, which rounds to the nearest whole number with ties going
            ' to the even one. Example: 1500000 over 60 bills gives 25000.
            f = f & "AVG BILL : [Amount = " & Angka(CInt((NetGuest + ToGoTotal) / (DineInAmount + ToGoAmount))) & "]" & vbNewLine
        End If
        'AverageGuest
        If j = 0 Then
            f = f & "AVG BILL : [Amount = 0]" & vbNewLine
        Else
            ' This average divides by the cover count instead of the bill count, for example
            ' 1500000 / 300 = 5000. Without the zero guard, the Double division would give
            ' Infinity or NaN and CInt would throw.
            f = f & "AVG BILL : [Amount = " & Angka(CInt((NetGuest + ToGoTotal) / j)) & "]" & vbNewLine
        End If

        'MTD 
        query = "select sum(total) from transaksi " & _
            "where month(tanggalout) = " & Now.Month & " and year(tanggalout) = " & Now.Year & " AND STATUSSELESAI = 1 AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(Now.Date) & "' "
        ' Month-to-date: TOTAL of finished transactions in the current month and year up to today.
        ' The STATUSPOSTING filter used by the daily figures is absent, so unposted finished
        ' transactions count here. Because an aggregate without GROUP BY always returns a row,
        ' this line is always added.
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            f = f & vbNewLine
            f = f & "MTD = " & Angka(IA(rs.Fields(0).Value)) & vbNewLine
        End If

        f = f & vbNewLine
        f = f & "---Controlled Stock---" & vbNewLine

        query = "select sd.jumlah, sd.beda, masterbarang.nama from stokopnamedetail sd left join stokopname s on sd.stokopname_id = s.stokopname_id left join barang on sd.barang_id = barang.barang_id left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where CONVERT(VARCHAR(10),tanggal, 20) = '" & Format_Date(Now.Date) & "' "
        ' Controlled stock lists each stock-count detail recorded today with the item name and the
        ' absolute difference, so a shortage of 3 and a surplus of 3 both print as Diff 3.
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            f = f & rs.Fields("Nama").Value & " = Diff " & Math.Abs(IA(rs.Fields("beda").Value)) & " "
            f = f & vbNewLine

            rs.Move(1)
        End While

        'unsold item
        Unsold_Items(Now.Date)

        'Save File Excel
        strfile = Now.Day & "-" & Now.Month & "-" & Now.Year & ".xls"
        ' The spreadsheet name uses day-month-year with no zero padding, so day 5 of month 3
        ' becomes 5-3- followed by the year and .xls. The attachment paths below expect this file
        ' and UnSold.pdf in the process's current directory.
        SendExcel(conn, strfile)
        'Insert Data
        Insert_Log(conn, Now.Date, userLevel.nama, "SYNCHRON", Now.Date)

        'buka thunderbird
        Try
            ' First tries the mail client under Program Files (x86). If starting it throws, the
            ' Catch repeats the attempt under Program Files, and a second failure is swallowed, so
            ' no mail is composed and nothing is reported.
            path = "C:\Program Files (x86)\Mozilla Thunderbird\thunderbird.exe "
            myshell = Shell(path & " -compose ""to='" & ComposeArgumentValue(Email) & "',subject='" & ComposeArgumentValue(Subject) & "',body='" & ComposeArgumentValue(f) & "',attachment='file:///" & Directory.GetCurrentDirectory() & "\" & strfile & ",file:///" & Directory.GetCurrentDirectory() & "\UnSold.pdf'""", AppWinStyle.MaximizedFocus, True, 2000)
            ' Brings that process's window to the front, so that the Ctrl+Enter keystroke sent
            ' next goes to the compose window.
            AppActivate(myshell)
            System.Windows.Forms.SendKeys.Send("^{ENTER}")
        Catch ex As Exception
            Try
                ' Fallback location; the command is built exactly as in the first attempt.
                path = "C:\Program Files\Mozilla Thunderbird\thunderbird.exe "
                myshell = Shell(path & " -compose ""to='" & ComposeArgumentValue(Email) & "',subject='" & ComposeArgumentValue(Subject) & "',body='" & ComposeArgumentValue(f) & "',attachment='file:///" & Directory.GetCurrentDirectory() & "\" & strfile & ",file:///" & Directory.GetCurrentDirectory() & "\UnSold.pdf'""", AppWinStyle.MaximizedFocus, True, 2000)
                AppActivate(myshell)
                System.Windows.Forms.SendKeys.Send("^{ENTER}")
            Catch ex2 As Exception

            End Try
        End Try
        ' The default cursor is restored only on this path; the two early returns at the top leave
        ' the cursor as it was.
        Me.Cursor = Cursors.Default
    End Sub

    ' Keeps a value inside its single-quoted compose field and inside the quoted command-line argument.
    Private Shared Function ComposeArgumentValue(value As String) As String
        ' A Nothing value becomes an empty field, so the Replace calls below never run on Nothing.
        If value Is Nothing Then Return ""
        ' Each ASCII apostrophe becomes U+2019, the typographic right single quote, so a value
        ' such as a branch name with an apostrophe cannot end its single-quoted field early.
        value = value.Replace("'", ChrW(&H2019))
        ' Each double quote, together with any run of backslashes right before it, is escaped
        ' under Windows command-line parsing rules: the backslashes are doubled and the quote
        ' becomes \". Example: a\"b becomes a\\\"b, which the receiving program's argument parser
        ' reads back as a\"b. Backslashes that are not followed by a quote, as in file paths, stay
        ' unchanged.
        Return Regex.Replace(value, "(\\*)""", "$1$1\""")
    End Function

End Class
