' Fills the temporary PRINT table (through conn_temp) with rows for three Crystal Reports (daily
' turnover with payment types, best-selling menu items, and completed transactions per employee),
' then gives the matching report object to CrystalReportViewer. Each print method runs the same
' steps in order: empty PRINT, read totals from the main database through conn, insert one PRINT
' row per result, write the date range into the report's TextTanggal object, and set the viewer's
' report source. query, rs, rs1 and rs3 are not declared here but are used by all three methods,
' so each method overwrites them. Every PRINT row has leading text columns followed by six numeric
' columns, and each report reads its values from fixed positions.
Partial Public Class FormPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one '0' row per day with completed transactions. Each such row is followed by '1'
    ''' rows of that day's payments by type. After all days come '2' rows of payment totals for the
    ''' whole range.
    ''' </summary>
    Sub Print_OmsetPerHari(ByVal dari As Date, ByVal sampai As Date, ByVal kasir As String)
        Dim a As Report_OmsetPerHari
        Dim param1 As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim objTextObj As CrystalDecisions.CrystalReports.Engine.TextObject
        Dim jenisbayar As String
        Dim prmValues As CrystalDecisions.Shared.ParameterValues
        Dim total, disc, omset, discount As Double
        Dim last_disc, last_discount As Double
        Dim jenistransaksi As String

        Me.Cursor = Cursors.WaitCursor

        ' PRINT only holds the current report's rows, so it is cleared before any insert;
        ' otherwise rows from an earlier print would show up too.
        conn_temp.Execute("DELETE FROM PRINT ")

        ' CONVERT style 20 cut to ten characters gives a yyyy-mm-dd string, so the range test
        ' compares text against the Format_Date output. The day keys later used in the per-day
        ' queries have this same form.
        query = "SELECT CONVERT(VARCHAR(10),tanggalout, 20) TANGGAL, " &
                " SUM(TOTAL) TOTAL" &
                " FROM TRANSAKSI LEFT JOIN KARYAWAN KASIR ON TRANSAKSI.KASIR_ID = KASIR.KARYAWAN_ID" &
                " WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "'" &
                " AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "'" &
                " AND TRANSAKSI.STATUSSELESAI = 1 "
        query = query & "GROUP BY CONVERT(VARCHAR(10),tanggalout, 20) ORDER BY CONVERT(VARCHAR(10),tanggalout, 20) "
        SQLCommand(conn, rs, query)
        ' The day loop keeps its cursor in rs. Every inner query refills rs1, so inner queries
        ' must not use rs.
        Do Until rs.EOF
            total = IA(rs.Fields("Total").Value)

            ' Splits each sold line into four amounts. Example: JUMLAH 2, HARGA 10000, DISKON 10,
            ' DISCOUNT 0, SERVICE 5, PPN1 10 gives PPN 20000*0.9*1.05*0.1 = 1890, service
            ' 20000*0.9*0.05 = 900, DISKON 2000 and DISCOUNT 0. Both discounts are taken from the
            ' gross amount.
            query = "SELECT SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(1+(SERVICE/100))*(PPN1/100))" &
                    " , SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(SERVICE/100))" &
                    " , SUM(JUMLAH*HARGA*((DISKON/100)))" &
                    " , SUM(JUMLAH*HARGA*((DISCOUNT/100)))" &
                    " FROM TRANSAKSI T, TRANSAKSIDETAIL TD" &
                    " WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID" &
                    " AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & rs.Fields("TANGGAL").Value & "' " &
                    "AND STATUSFOC = 0 " &
                    "AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
            SQLCommand(conn, rs1, query)
            ' An aggregate without GROUP BY returns one row even when nothing matches, with NULL
            ' sums. So this branch runs every day and sets the values again, and IA turns those
            ' sums into the numbers stored.
            If Not rs1.EOF Then
                ' last_disc takes the tax sum and last_discount takes the service sum. discount
                ' adds the DISKON and DISCOUNT amounts together.
                last_disc = IA(rs1(0).Value)
                last_discount = IA(rs1(1).Value)
                discount = IA(rs1(2).Value)

                discount = discount + IA(rs1(3).Value)
            End If

            ' Runs the same four sums over package lines and adds them onto the values from
            ' regular lines.
            query = "SELECT SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(1+(SERVICE/100))*(PPN1/100))" &
                     " , SUM(JUMLAH*HARGA*(1-(DISKON/100))*(1-(DISCOUNT/100))*(SERVICE/100))" &
                     " , SUM(JUMLAH*HARGA*((DISKON/100)))" &
                     " , SUM(JUMLAH*HARGA*((DISCOUNT/100)))" &
                     " FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD" &
                     " WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID" &
                     " AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & rs.Fields("TANGGAL").Value & "' " &
                     "AND STATUSFOC = 0 " &
                     "AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
            SQLCommand(conn, rs1, query)
            If Not rs1.EOF Then
                last_disc = last_disc + IA(rs1(0).Value)
                last_discount = last_discount + IA(rs1(1).Value)
                discount = discount + IA(rs1(2).Value)

                discount = discount + IA(rs1(3).Value)
            End If

            ' disc is the gross JUMLAH*HARGA over regular and package lines for every STATUSFOC
            ' value. It differs from the queries above, which count only STATUSFOC = 0.
            query = "SELECT SUM(JUMLAH*HARGA)" &
                    " FROM TRANSAKSI T, TRANSAKSIDETAIL TD" &
                    " WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID" &
                    " AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & rs.Fields("TANGGAL").Value & "' " &
                    "AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
            SQLCommand(conn, rs1, query)
            If Not rs1.EOF Then
                disc = IA(rs1(0).Value)
            End If

            query = "SELECT SUM(JUMLAH*HARGA)" &
                    " FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD" &
                    " WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID" &
                    " AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & rs.Fields("TANGGAL").Value & "' " &
                    "AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
            SQLCommand(conn, rs1, query)
            If Not rs1.EOF Then
                disc = disc + IA(rs1(0).Value)
            End If

            ' omset is the gross of lines with STATUSFOC = 1 only, again taken from both regular
            ' and package lines.
            query = "SELECT SUM(JUMLAH*HARGA)" &
                    " FROM TRANSAKSI T, TRANSAKSIDETAIL TD" &
                    " WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID" &
                    " AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & rs.Fields("TANGGAL").Value & "' " &
                    "AND STATUSFOC = 1 " &
                    "AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
            SQLCommand(conn, rs1, query)
            If Not rs1.EOF Then
                omset = IA(rs1(0).Value)
            End If

            query = "SELECT SUM(JUMLAH*HARGA)" &
                    " FROM TRANSAKSI T, TRANSAKSIPAKETDETAIL TD" &
                    " WHERE T.TRANSAKSI_ID = TD.TRANSAKSI_ID" &
                    " AND CONVERT(VARCHAR(10),tanggalout, 20) = '" & rs.Fields("TANGGAL").Value & "' " &
                    "AND STATUSFOC = 1 " &
                    "AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
            SQLCommand(conn, rs1, query)
            If Not rs1.EOF Then
                omset = omset + IA(rs1(0).Value)
            End If

            ' The numeric columns are, in order, disc, discount, omset, last_disc, last_discount,
            ' total. Str writes a period as the decimal point whatever the locale, so these values
            ' stay valid SQL numbers.
            query = "INSERT INTO Print VALUES (" &
                    "'" & Format(CDate(rs.Fields("TANGGAL").Value), "dd/MM/yyyy") &
                    "','','','','','','','','','','','','','0'," & Str(disc) & "," & Str(discount) & "," & Str(omset) & "," & Str(last_disc) & "," & Str(last_discount) & "," & Str(total) & ")"
            conn_temp.Execute(query)

            jenistransaksi = ""
            ' Groups this day's payments by PEMBAYARAN.TANGGAL, not tanggalout. A day with
            ' payments but no completed transaction gets no '1' rows, because the loop only visits
            ' transaction days.
            query = "SELECT TIPEPEMBAYARAN TIPE, SUM(JUMLAHBAYAR) JUMLAH FROM PEMBAYARAN" &
                    " LEFT JOIN KARYAWAN ON PEMBAYARAN.KARYAWAN_ID = KARYAWAN.KARYAWAN_ID" &
                    " WHERE CONVERT(VARCHAR(10),TANGGAL, 20) = '" & rs.Fields("TANGGAL").Value & "' " &
                    "GROUP BY TIPEPEMBAYARAN " &
                    "HAVING SUM(JUMLAHBAYAR) <> 0 " &
                    "ORDER BY TIPEPEMBAYARAN "
            SQLCommand(conn, rs1, query)
            Do Until rs1.EOF
                jenistransaksi = IP(rs1.Fields("TIPE").Value)
                ' The payment type goes into the third text column through the ? marker. The
                ' amount goes into the first numeric column and the other five are zero.
                query = "INSERT INTO Print VALUES (" &
                        "'" & Format(CDate(rs.Fields("TANGGAL").Value), "dd/MM/yyyy") & "','" &
                        "',?,'','','','','','','','','','','1'," & Str(IA(rs1.Fields("JUMLAH").Value)) & ",0,0,0,0,0)"

                ExecuteTemp(query, jenistransaksi)

                rs1.Move(1)
            Loop

            rs.Move(1)
        Loop

        jenisbayar = ""
        ' Range totals by payment type, stored as '2' rows with the first two text columns left
        ' blank. These rows are not tied to any day.
        query = "SELECT TIPEPEMBAYARAN TIPE, SUM(JUMLAHBAYAR) JUMLAH FROM PEMBAYARAN" &
                " LEFT JOIN KARYAWAN ON PEMBAYARAN.KARYAWAN_ID = KARYAWAN.KARYAWAN_ID" &
                " WHERE CONVERT(VARCHAR(10),TANGGAL, 20) >= '" & Format_Date(dari) & "'" &
                " AND CONVERT(VARCHAR(10),TANGGAL, 20) <= '" & Format_Date(sampai) & "' "
        query = query & "GROUP BY TIPEPEMBAYARAN " &
                         "HAVING SUM(JUMLAHBAYAR) <> 0 " &
                         "ORDER BY TIPEPEMBAYARAN "
        SQLCommand(conn, rs1, query)
        Do Until rs1.EOF
            jenisbayar = IP(rs1.Fields("TIPE").Value)
            query = "INSERT INTO Print VALUES (" &
                    "'','',?,'','','','','','','','','','','2'," & Str(IA(rs1.Fields("JUMLAH").Value)) & ",0,0,0,0,0)"

            ExecuteTemp(query, jenisbayar)

            rs1.Move(1)
        Loop


        query = "SELECT TOP 1 FIELD01 FROM PRINT "
        SQLCommand(conn_temp, rs3, query)

        a = New Report_OmsetPerHari

        objTextObj = a.ReportDefinition.ReportObjects("TextTanggal")
        ' The assignment converts the date to text using the current culture.
        objTextObj.Text = dari.Date
        ' The comparison includes the time of day, so two values on the same date but at different
        ' times still print a range.
        If dari <> sampai Then objTextObj.Text = objTextObj.Text & " s.d. " & sampai.Date

        param1 = New CrystalDecisions.Shared.ParameterDiscreteValue
        prmValues = New CrystalDecisions.Shared.ParameterValues

        CrystalReportViewer.ReportSource = a
        CrystalReportViewer.Zoom(1)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists item quantities from package lines and from regular lines, largest first. A top of 0
    ''' means no row limit.
    ''' </summary>
    Sub Print_MenuTerlaris(ByVal dari As Date, ByVal sampai As Date, ByVal top As Integer, ByVal grup As String)
        Dim a As Report_MenuTerlaris
        Dim str_top As String
        Dim param1 As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim objTextObj As CrystalDecisions.CrystalReports.Engine.TextObject
        Dim prmValues As CrystalDecisions.Shared.ParameterValues

        Me.Cursor = Cursors.WaitCursor

        conn_temp.Execute("DELETE FROM PRINT")

        str_top = ""
        ' Example: top = 10 gives "SELECT TOP 10 GRUP, NAMA, ..."; top = 0 leaves str_top empty.
        If top <> 0 Then str_top = "TOP " & top

        query = "SELECT " & str_top & " GRUP, NAMA, JUMLAH, '' AS TIPE FROM "

        ' STATUSOPENITEM = 0 filters only the package part. Both parts skip items whose master
        ' name is NULL or empty.
        query = query & "((SELECT GRUP, MASTERBARANG.NAMA, SUM(TRANSAKSIPAKETDETAIL.JUMLAH) JUMLAH" &
                " FROM TRANSAKSIPAKETDETAIL LEFT JOIN BARANG ON TRANSAKSIPAKETDETAIL.BARANG_ID = BARANG.BARANG_ID" &
                " LEFT JOIN MASTERBARANG ON BARANG.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID" &
                " LEFT JOIN TRANSAKSI ON TRANSAKSIPAKETDETAIL.TRANSAKSI_ID = TRANSAKSI.TRANSAKSI_ID" &
                " WHERE STATUSOPENITEM = 0 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "'" &
                " AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "'" &
                " AND ISNULL(MASTERBARANG.NAMA,'') <> ''" &
                " AND TRANSAKSI.STATUSSELESAI = 1 AND HARGA <> 0 "
        ' Single quotes in grup are doubled so the value stays one SQL string literal. The same
        ' filter is added to both parts of the union.
        If grup <> "" Then query = query & "AND GRUP = '" & Replace(grup, "'", "''") & "' "
        query = query & "GROUP BY GRUP, MASTERBARANG.NAMA)" &
                " UNION ALL "


        query = query & "(SELECT GRUP, MASTERBARANG.NAMA, SUM(TRANSAKSIDETAIL.JUMLAH) JUMLAH" &
                " FROM TRANSAKSIDETAIL LEFT JOIN BARANG ON TRANSAKSIDETAIL.BARANG_ID = BARANG.BARANG_ID" &
                " LEFT JOIN MASTERBARANG ON BARANG.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID" &
                " LEFT JOIN TRANSAKSI ON TRANSAKSIDETAIL.TRANSAKSI_ID = TRANSAKSI.TRANSAKSI_ID" &
                " WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "'" &
                " AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "'" &
                " AND ISNULL(MASTERBARANG.NAMA,'') <> ''" &
                " AND TRANSAKSI.STATUSSELESAI = 1 AND HARGA <> 0 "
        If grup <> "" Then query = query & "AND GRUP = '" & Replace(grup, "'", "''") & "' "

        ' UNION ALL does not merge rows, so an item sold both in packages and alone shows up
        ' twice. TOP counts these union rows after sorting by JUMLAH.
        query = query & "GROUP BY GRUP, MASTERBARANG.NAMA))" &
                " AS UNUN ORDER BY JUMLAH DESC "


        SQLCommand(conn, rs, query)
        Do Until rs.EOF
            ' The group, name and blank type are bound to the three ? markers in that order. The
            ' quantity goes into the last numeric column.
            query = "INSERT INTO Print VALUES (" &
                    "?," &
                    "?," &
                    "?" &
                    ",'','','','','','','','','','','',0,0,0,0,0," & IA(rs.Fields("JUMLAH").Value) & ")"
            ExecuteTemp(query, IP(rs.Fields("GRUP").Value), IP(rs.Fields("NAMA").Value), IP(rs.Fields("TIPE").Value))

            rs.Move(1)
        Loop


        query = "SELECT TOP 1 FIELD01 FROM PRINT "
        SQLCommand(conn_temp, rs3, query)

        a = New Report_MenuTerlaris

        objTextObj = a.ReportDefinition.ReportObjects("TextTanggal")
        objTextObj.Text = dari.Date
        If dari <> sampai Then objTextObj.Text = objTextObj.Text & " s.d. " & sampai.Date

        param1 = New CrystalDecisions.Shared.ParameterDiscreteValue
        prmValues = New CrystalDecisions.Shared.ParameterValues

        CrystalReportViewer.ReportSource = a
        CrystalReportViewer.Zoom(1)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Counts completed transactions per day and per employee, optionally for one employee name.
    ''' </summary>
    Sub Print_Karyawan(ByVal dari As Date, ByVal sampai As Date, ByVal karyawan As String)
        Dim a As Report_Karyawan
        Dim param1 As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim objTextObj As CrystalDecisions.CrystalReports.Engine.TextObject
        Dim prmValues As CrystalDecisions.Shared.ParameterValues

        Me.Cursor = Cursors.WaitCursor

        conn_temp.Execute("DELETE FROM PRINT")

        ' The LEFT JOIN keeps transactions with no matching employee. They are grouped under a
        ' NULL name, which IP converts before the insert.
        query = "SELECT CONVERT(VARCHAR(10),tanggalout, 20) TANGGAL, KARYAWAN.NAMA" &
                ", COUNT(*) MEJA" &
                " FROM TRANSAKSI LEFT JOIN KARYAWAN ON TRANSAKSI.KARYAWAN_ID = KARYAWAN.KARYAWAN_ID" &
                " WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "'" &
                " AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "'" &
                " AND TRANSAKSI.STATUSSELESAI = 1 "
        ' Quotes in the name are doubled before it is put into the SQL text.
        If karyawan <> "" Then query = query & "AND KARYAWAN.NAMA = '" & Replace(karyawan, "'", "''") & "' "
        query = query & "GROUP BY CONVERT(VARCHAR(10),tanggalout, 20), KARYAWAN.NAMA "
        SQLCommand(conn, rs, query)
        Do Until rs.EOF
            ' The date goes first as dd/MM/yyyy, the name is bound to ?, and the count goes into
            ' the last numeric column.
            query = "INSERT INTO Print VALUES (" &
                    "'" & Format(CDate(rs.Fields("TANGGAL").Value), "dd/MM/yyyy") & "'," &
                    "?" &
                    ",'','','','','','','','','','','','',0,0,0,0,0," & IA(rs.Fields("MEJA").Value) & ")"
            ExecuteTemp(query, IP(rs.Fields("NAMA").Value))

            rs.Move(1)
        Loop


        query = "SELECT TOP 1 FIELD01 FROM PRINT "
        SQLCommand(conn_temp, rs3, query)

        a = New Report_Karyawan

        objTextObj = a.ReportDefinition.ReportObjects("TextTanggal")
        objTextObj.Text = dari.Date
        If dari <> sampai Then objTextObj.Text = objTextObj.Text & " s.d. " & sampai.Date

        param1 = New CrystalDecisions.Shared.ParameterDiscreteValue
        prmValues = New CrystalDecisions.Shared.ParameterValues

        CrystalReportViewer.ReportSource = a
        CrystalReportViewer.Zoom(1)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs sql on conn_temp and binds each value to the next ? marker in order. The number of
    ''' values must therefore match the number of markers.
    ''' </summary>
    Private Sub ExecuteTemp(ByVal sql As String, ByVal ParamArray nilai() As Object)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conn_temp
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmd.CommandText = sql
        For Each v As Object In nilai
            ' Nothing and DBNull become empty strings, so the column receives '' rather than NULL.
            Dim s As String = If(v Is Nothing OrElse IsDBNull(v), "", CStr(v))
            ' Each value is sent as a Unicode text input. Its declared size is at least 1, so an
            ' empty string still gets a positive size.
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, s.Length), s))
        Next
        cmd.Execute()
    End Sub

End Class
