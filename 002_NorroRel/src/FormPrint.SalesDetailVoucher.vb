' Builds three printable reports by copying rows from the main database (conn) into the scratch
' table Print on conn_temp, then binding a Crystal report to CrystalReportViewer. Each method
' follows the same order: empty Print, read source rows into the shared recordset rs through
' SQLCommand, insert one Print row per record using positional VALUES, run a TOP 1 query on Print,
' then set the report parameter ID to the date range and show the report. All three methods reuse
' the shared query string and rs, so a call replaces whatever an earlier report left in them.
Partial Public Class FormPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills Print in two passes, first from regular transaction lines and then from package lines.
    ''' Both passes write the same column layout, so the report sees one combined list. Within each
    ''' pass rows are ordered by TANGGALOUT, and package rows follow all regular rows.
    ''' </summary>
    Sub Create_Item_Sales_Detail(ByVal perGrup As Boolean, ByVal dari As Date, ByVal sampai As Date, ByVal barang As String, ByVal grup As String, ByVal program As String)
        ' Print is cleared first so rows from a previous report cannot mix into this one.
        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        Dim BARCODE As String
        Dim NAMA As String
        Dim GRUPITEM As String
        Dim JUMLAH As Double
        Dim GROSS As Double
        Dim DISCOUNT As Double
        Dim NET As Double

        Dim aBARCODE As String
        Dim aNAMA As String
        Dim aGRUP As String
        Dim aJUMLAH As Double
        Dim aGROSS As Double
        Dim aDISCOUNT As Double
        Dim aNET As Double

        Me.Cursor = Cursors.WaitCursor

        ' XDISKON and DISCOUNT use the same expression, quantity × price × DISKON/100. For
        ' example, 2 × 50000 with DISKON 10 gives GROSS 100000 and DISCOUNT 10000.
        query = "SELECT T.TRANSAKSI_ID, IDHARI, T.TANGGALOUT, KARYAWAN.NAMA KASIR,STATUSFOC,DISKON,(TD.JUMLAH*TD.HARGA*((DISKON/100))) XDISKON, BARCODE, MB.NAMA, GRUP, TD.JUMLAH JUMLAH, (TD.JUMLAH*TD.HARGA) GROSS, (TD.JUMLAH*TD.HARGA*((DISKON/100))) DISCOUNT " & _
                "FROM TRANSAKSI T LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & _
                "LEFT JOIN KARYAWAN ON T.KASIR_ID  = KARYAWAN.KARYAWAN_ID " & _
                "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
                "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID "
        ' PROGRAMDISCOUNT is joined only when filtering by program, because the Program condition
        ' below is added only in that case.
        If program <> "" Then query = query & "LEFT JOIN PROGRAMDISCOUNT ON T.PROGRAMDISCOUNT_ID = PROGRAMDISCOUNT.PROGRAMDISCOUNT_ID "
        ' Both bounds are compared as text against style-20 dates cut to 10 characters. This works
        ' only if Format_Date yields the same yyyy-mm-dd form, and it makes both end days
        ' inclusive. Lines with a zero price are excluded.
        query = query & "WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        ' Item and group filters match exactly, and single quotes are doubled so the text stays a
        ' single SQL literal.
        If barang <> "" Then query = query & "AND MB.NAMA = '" & Replace(barang, "'", "''") & "' "
        If grup <> "" Then query = query & "AND MB.GRUP = '" & Replace(grup, "'", "''") & "' "
        If program <> "" Then query = query & "AND Program = '" & Replace(program, "'", "''") & "' "
        query = query & "ORDER BY TANGGALOUT "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            BARCODE = Convert.ToString(rs.Fields("BARCODE").Value)
            NAMA = Convert.ToString(rs.Fields("NAMA").Value)
            GRUPITEM = Convert.ToString(rs.Fields("GRUP").Value)
            JUMLAH = IA(rs.Fields("JUMLAH").Value)
            GROSS = IA(rs.Fields("GROSS").Value)
            DISCOUNT = IA(rs.Fields("DISCOUNT").Value)
            ' NET stays 0 for ordinary sales and is filled only for FOC transactions.
            NET = 0

            ' For FOC rows NET takes the full gross. Because DISCOUNT and XDISKON come from the
            ' same expression, subtracting them brings DISCOUNT to zero, for example 10000 −
            ' 10000.
            If IA(rs.Fields("STATUSFOC").Value) = 1 Then
                NET = GROSS
                If IA(rs.Fields("DISKON").Value) <> 0 Then
                    DISCOUNT = DISCOUNT - IA(rs.Fields("XDISKON").Value)
                End If
            End If

            ' Print columns are positional: group, barcode, name, IDHARI, date, cashier, eight
            ' empty text fields, then quantity, gross, discount, net and two zeros. This order
            ' must match the table's column order.
            query = "INSERT INTO Print VALUES ('" & Replace(GRUPITEM, "'", "''") & "','" & Replace(BARCODE, "'", "''") & "','" & Replace(NAMA, "'", "''") & "','" & IA(rs.Fields("IDHARI").Value) & "','" & rs.Fields("TANGGALOUT").Value & "','" & Replace(IP(rs.Fields("KASIR").Value), "'", "''") & "','','','','','','','','',"
            ' Invariant culture forces a '.' decimal separator. A locale comma, as in 1,5, would
            ' split one number into two SQL values.
            query = query & JUMLAH.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            query = query & GROSS.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            query = query & DISCOUNT.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            query = query & NET.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,0)"
            conn_temp.Execute(query)
            rs.Move(1)
        End While

        ' The second pass reads package lines with the same column set, limited to rows where
        ' STATUSOPENITEM is 0.
        query = "SELECT T.TRANSAKSI_ID, IDHARI, T.TANGGALOUT, KARYAWAN.NAMA KASIR,STATUSFOC,DISKON,(TD.JUMLAH*TD.HARGA*((DISKON/100))) XDISKON, BARCODE, MB.NAMA, GRUP, TD.JUMLAH JUMLAH, (TD.JUMLAH*TD.HARGA) GROSS, (TD.JUMLAH*TD.HARGA*((DISKON/100))) DISCOUNT " & _
                "FROM TRANSAKSI T LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & _
                "LEFT JOIN KARYAWAN ON T.KASIR_ID  = KARYAWAN.KARYAWAN_ID " & _
                "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & _
                "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID "
        If program <> "" Then query = query & "LEFT JOIN PROGRAMDISCOUNT ON T.PROGRAMDISCOUNT_ID = PROGRAMDISCOUNT.PROGRAMDISCOUNT_ID "
        query = query & "WHERE STATUSOPENITEM = 0 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
        If barang <> "" Then query = query & "AND MB.NAMA = '" & Replace(barang, "'", "''") & "' "
        If grup <> "" Then query = query & "AND MB.GRUP = '" & Replace(grup, "'", "''") & "' "
        If program <> "" Then query = query & "AND Program = '" & Replace(program, "'", "''") & "' "
        query = query & "ORDER BY TANGGALOUT "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            aBARCODE = Convert.ToString(rs.Fields("BARCODE").Value)
            aNAMA = Convert.ToString(rs.Fields("NAMA").Value)
            aGRUP = Convert.ToString(rs.Fields("GRUP").Value)
            aJUMLAH = IA(rs.Fields("JUMLAH").Value)
            aGROSS = IA(rs.Fields("GROSS").Value)
            aDISCOUNT = IA(rs.Fields("DISCOUNT").Value)
            aNET = 0

            ' Package rows get the same FOC rule as regular rows: NET equals gross, and the
            ' discount is cancelled out.
            If IA(rs.Fields("STATUSFOC").Value) = 1 Then
                aNET = aGROSS
                If IA(rs.Fields("DISKON").Value) <> 0 Then
                    aDISCOUNT = aDISCOUNT - IA(rs.Fields("XDISKON").Value)
                End If
            End If

            query = "INSERT INTO Print VALUES ('" & Replace(aGRUP, "'", "''") & "','" & Replace(aBARCODE, "'", "''") & "','" & Replace(aNAMA, "'", "''") & "','" & IA(rs.Fields("IDHARI").Value) & "','" & rs.Fields("TANGGALOUT").Value & "','" & Replace(IP(rs.Fields("KASIR").Value), "'", "''") & "','','','','','','','','',"
            query = query & aJUMLAH.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            query = query & aGROSS.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            query = query & aDISCOUNT.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            query = query & aNET.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,0)"
            conn_temp.Execute(query)
            rs.Move(1)
        End While

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)
        Dim report As New Report_ItemSalesDetail()
        Dim pdv As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim pvs As New CrystalDecisions.Shared.ParameterValues
        ' The ID parameter shows the range as two short dates in the current culture's format.
        pdv.Value = Format(dari, "d") & " - " & Format(sampai, "d")
        pvs.Add(pdv)
        report.DataDefinition.ParameterFields("ID").ApplyCurrentValues(pvs)
        pdv = New CrystalDecisions.Shared.ParameterDiscreteValue
        pvs = New CrystalDecisions.Shared.ParameterValues
        ' The TIPE parameter receives the boolean, and the title object Text1 is set to match it.
        pdv.Value = perGrup
        pvs.Add(pdv)
        report.DataDefinition.ParameterFields("TIPE").ApplyCurrentValues(pvs)
        Dim txtbox As CrystalDecisions.CrystalReports.Engine.TextObject
        txtbox = report.ReportDefinition.ReportObjects("Text1")
        If Not perGrup Then txtbox.Text = "Item Sales" Else txtbox.Text = "Group Item Sales"
        ' When a program filter is active, its name is appended to the title so the printout shows
        ' the restriction.
        If program <> "" Then txtbox.Text = txtbox.Text & " [Program : " & program & "] "
        CrystalReportViewer.ReportSource = report
        CrystalReportViewer.Zoom(1)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes one Print row per calendar day, holding the day's summed TOTAL of finished
    ''' transactions. Days with no finished transactions get no row.
    ''' </summary>
    Sub Chart_Daily_Income(ByVal dari As Date, ByVal sampai As Date)
        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        Me.Cursor = Cursors.WaitCursor

        ' Grouping by the style-20 date text collapses all times within a day into one row,
        ' ordered oldest first.
        query = "SELECT CONVERT(VARCHAR(10),tanggalout, 20) TANGGAL, SUM(TOTAL) FROM TRANSAKSI T WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND T.STATUSSELESAI = 1 "
        query = query & "GROUP BY CONVERT(VARCHAR(10),tanggalout, 20) ORDER BY CONVERT(VARCHAR(10),tanggalout, 20) "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            query = "INSERT INTO Print VALUES ('" & rs.Fields("TANGGAL").Value & "','','','','','','','','','','','','','',"
            ' The sum column has no alias, so it is read by position 1 and written into the first
            ' numeric column.
            query = query & IA(rs.Fields(1).Value) & ",0,0,0,0,0)"
            conn_temp.Execute(query)
            rs.Move(1)
        End While

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)
        Dim report As New Report_ChartIncome()
        Dim pdv As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim pvs As New CrystalDecisions.Shared.ParameterValues
        pdv.Value = Format(dari, "d") & " - " & Format(sampai, "d")
        pvs.Add(pdv)
        report.DataDefinition.ParameterFields("ID").ApplyCurrentValues(pvs)
        CrystalReportViewer.ReportSource = report
        CrystalReportViewer.Zoom(1)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists finished transactions whose payment type starts with "V.", ordered by IDHARI, with one
    ''' Print row per matching payment.
    ''' </summary>
    Sub Voucher(ByVal dari As Date, ByVal sampai As Date)
        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        Me.Cursor = Cursors.WaitCursor

        ' The WHERE filter on TIPEPEMBAYARAN drops transactions that have no payment row. A
        ' transaction with two voucher payments produces two rows.
        query = "SELECT IDHARI, TANGGALOUT, PEMBAYARAN.JUMLAHBAYAR, KARYAWAN.NAMA , TIPEPEMBAYARAN FROM TRANSAKSI LEFT JOIN PEMBAYARAN ON TRANSAKSI.TRANSAKSI_ID = PEMBAYARAN.TRANSAKSI_ID LEFT JOIN KARYAWAN ON TRANSAKSI.KASIR_ID = KARYAWAN.KARYAWAN_ID WHERE TIPEPEMBAYARAN LIKE 'V.%' AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND STATUSSELESAI = 1 ORDER BY IDHARI "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            ' Columns are IDHARI, date, cashier name, payment type, ten empty text fields, then
            ' the paid amount as the first numeric value.
            query = "INSERT INTO Print VALUES ('" & Replace(CStr(rs.Fields("IDHARI").Value), "'", "''") & "','" & rs.Fields("TANGGALOUT").Value & "','" & Replace(IP(rs.Fields("NAMA").Value), "'", "''") & "','" & Replace(CStr(rs.Fields("TIPEPEMBAYARAN").Value), "'", "''") & "','','','','','','','','','','',"
            query = query & IA(rs.Fields("JUMLAHBAYAR").Value) & ",0,0,0,0,0)"
            conn_temp.Execute(query)
            rs.Move(1)
        End While

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)
        Dim report As New Report_Voucher()
        Dim pdv As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim pvs As New CrystalDecisions.Shared.ParameterValues
        pdv.Value = Format(dari, "d") & " - " & Format(sampai, "d")
        pvs.Add(pdv)
        report.DataDefinition.ParameterFields("ID").ApplyCurrentValues(pvs)
        CrystalReportViewer.ReportSource = report
        CrystalReportViewer.Zoom(1)
        Me.Cursor = Cursors.Default
    End Sub
End Class
