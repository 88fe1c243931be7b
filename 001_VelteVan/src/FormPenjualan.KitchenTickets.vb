' Prints kitchen order tickets for one open transaction and marks its detail lines as printed.
' PrintBon first selects the unprinted lines, or on a confirmed reprint the lines already printed.
' It flattens each line, its package components and its note into rows of the PRINT2 scratch table
' on conn_temp, each tagged with a printer location. Lines whose printer name contains LABEL are
' also sent out at once as raw sticker text. PRINT2 is then split by location: each location's
' rows are copied into PRINT and printed through a ReportOrder, and when the captain-order setting
' is on, all rows are also gathered into piutang_temporary for one combined ReportCaptainOrder
' printout. Sales quantities are booked through Barang only on a first print, so a reprint does
' not count the same items again.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' tid is the transaksi_id to print; Final = True makes the call return quietly when nothing
    ''' new is pending, instead of offering a reprint.
    ''' </summary>
    Public Sub PrintBon(ByVal tid As String, ByVal Final As Boolean)
        ' Three separate connections let up to three SqlDataReaders stay open at once: rd walks
        ' the detail lines on conn_sql while rd2 and rd5 run per-line lookups on conn_sql2 and
        ' conn_sql3, which a single connection without multiple active result sets would not
        ' allow.
        Dim conn_sql3 As New SqlConnection("Data Source=" + IPServer + "\SQLEXPRESS;Initial Catalog=settleUP;User Id=root;Password=YOUR_PASSWORD;")
        Dim conn_sql As New SqlConnection("Data Source=" + IPServer + "\SQLEXPRESS;Initial Catalog=settleUP;User Id=root;Password=YOUR_PASSWORD;")
        Dim conn_sql2 As New SqlConnection("Data Source=" + IPServer + "\SQLEXPRESS;Initial Catalog=settleUP;User Id=root;Password=YOUR_PASSWORD;")


        Try
            Dim rd As SqlDataReader
            Dim rd2 As SqlDataReader
            Dim rd5 As SqlDataReader


            Dim hari As String = ""
            Dim Baris As Integer = 0
            Dim rs3 As New ADODB.Recordset
            Dim rs2 As New ADODB.Recordset
            Dim pv As New ParameterDiscreteValue
            Dim pvs As New ParameterValues
            Dim vcICount As Integer
            Dim totalmember As Double = 0

            Dim b As Barang

            ' tid is single-quote-escaped once here, and tidSql is what every transaksi_id filter
            ' below uses.
            Dim tidSql As String = Replace(tid, "'", "''")

            Dim IsCaptainOrder As Integer = 0
            ' PrintCaptainOrder from Master sets the field19 value on every PRINT2 row and so
            ' decides whether the captain-order report is built; it stays 0 when Master returns no
            ' row.
            query = "select PrintCaptainOrder FROM Master "
            SQLCommand2(conn_sql, rd, query)
            If rd.Read Then
                IsCaptainOrder = CInt(rd.Item(0))
            End If


            ' Pending lines have statuscetak = 0 on a transaction not yet finished (statusselesai
            ' = 0). The joins resolve the item name, the printer name through the item's group,
            ' and location from gudang, which later serves as the destination printer name. Left
            ' joins keep a line even when its group has no printer.
            query = "select td.jumlah, harga, diskon, td.catatan, td.transaksi_id, nama, transaksidetail_id, printername.printername, location from transaksidetail td " & _
                    "left join transaksi on td.transaksi_id = transaksi.transaksi_id " & _
                    "left join barang on td.barang_id = barang.barang_id " & _
                    "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                    "left join grup on masterbarang.grup = grup.grup " & _
                    "left join printername on grup.printername_id = printername.printername_id " & _
                    "left join gudang on barang.gudang_id = gudang.gudang_id " & _
                    "where td.statuscetak = 0 and transaksi.statusselesai = 0 and td.transaksi_id = '" & tidSql & "' "
            ' Ordering by location keeps lines for the same destination together.
            query = query & "order by location, transaksidetail_id "
            SQLCommand2(conn_sql, rd, query)
            ' With nothing pending, a Final run stops here; otherwise the user is asked whether to
            ' reprint the lines already marked statuscetak = 1.
            If Not rd.HasRows Then
                If Final = True Then
                    Exit Sub
                End If
                If AskMsgBox("Re-Print all the data?") = False Then
                    Exit Sub
                End If
                ' The reprint query matches the pending one except that it selects statuscetak = 1
                ' and orders only by transaksidetail_id.
                query = "select td.jumlah, harga, diskon, td.catatan, td.transaksi_id, nama, transaksidetail_id, printername.printername, location from transaksidetail td " & _
                        "left join transaksi on td.transaksi_id = transaksi.transaksi_id " & _
                        "left join barang on td.barang_id = barang.barang_id " & _
                        "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                        "left join grup on masterbarang.grup = grup.grup " & _
                        "left join printername on grup.printername_id = printername.printername_id " & _
                        "left join gudang on barang.gudang_id = gudang.gudang_id " & _
                        "where td.statuscetak = 1 and transaksi.statusselesai = 0 and td.transaksi_id = '" & tidSql & "' "
                query = query & "order by transaksidetail_id "

                SQLCommand2(conn_sql, rd, query)
                If Not rd.HasRows Then
                    WarningMsgBox("Data cannot be found")
                    Exit Sub
                End If
                ' TextTipePrint also acts as the mode flag for the rest of the method: BON-R skips
                ' every AddPenjualan call below, and BON enables them.
                TextTipePrint.Text = "BON-R"
            Else
                TextTipePrint.Text = "BON"
            End If

            Cursor = Cursors.WaitCursor

            ' The scratch tables are emptied so rows from an earlier ticket cannot mix into this
            ' one: PRINT2 collects every ticket row, PRINT holds one location at a time, and
            ' PIUTANG_TEMPORARY holds the captain-order rows.
            query = "DELETE FROM PRINT"
            conn_temp.Execute(query)
            query = "DELETE FROM PRINT2"
            conn_temp.Execute(query)
            query = "DELETE FROM PIUTANG_TEMPORARY"
            conn_temp.Execute(query)

            vcICount = 1

            totalmember = 0
            ' Each detail line starts with empty sticker texts and urut = 1, because these
            ' describe only this line's sticker.
            While rd.Read
                Dim reportname As String = ""
                Dim reportcatatan As String = ""
                Dim reportjenis As String = ""
                Dim reportstatusdinein As String = ""
                Dim urut As Integer = 1
                Dim IsMainOrderPaket As Boolean = False
                ' On a first print the line's own quantity is booked as a sale for today's date;
                ' package components are booked separately further down.
                If TextTipePrint.Text = "BON" Then
                    b = New Barang(IP(rd("nama")), conn, False)
                    b.AddPenjualan(IA(rd("jumlah")), Now.Date)
                End If

                ' A TransaksiPaketDetail row with statusmain = 1 marks the line as a package, and
                ' its main item, not the line's own item, then supplies the ticket heading and
                ' quantity.
                query = "select td.jumlah, nama, namalain, statusvisible from TransaksiPaketDetail td " &
                                "left join barang on td.barang_id = barang.barang_id " &
                                "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " &
                                "where transaksidetail_id = '" & rd("transaksidetail_id") & "' " &
                                "and statusmain = 1 "

                SQLCommand2(conn_sql2, rd2, query)
                If rd2.Read Then
                    IsMainOrderPaket = True
                    ' hari becomes idhari alone, or "[idhari] name" when the transaction has a
                    ' name; idhari 12 with name Window gives "[12] Window".
                    query = "select name, idhari from transaksi where transaksi_id = '" & tidSql & "' "
                    SQLCommand2(conn_sql3, rd5, query)
                    If rd5.Read Then
                        If rd5.Item("name") = "" Then
                            hari = rd5.Item("idhari")
                        Else
                            hari = "[" & rd5.Item("idhari") & "] " & rd5.Item("name")
                        End If
                    End If
                    ' Only a visible main item gets a PRINT2 row. Its columns are item name,
                    ' location (field02), blank and zero filler, then field18 = 1 unless the
                    ' printer name contains LABEL (case-insensitive), field19 = the captain-order
                    ' flag, and field20 = the main item's quantity.
                    If IA(rd2.Item("statusvisible")) = 1 Then
                        query = "insert into print2 values ('" & Replace(IP(rd2.Item("nama")), "'", "''") & "','"
                        query = query & rd.Item("location") & "','','','','','','','','','','','','',0,0,0,"
                        If IP(rd.Item("printername")).ToString.ToUpper.IndexOf("LABEL") < 0 Then
                            query = query & "1,"
                        Else
                            query = query & "0,"
                        End If

                        If IsCaptainOrder = 1 Then
                            query = query & "1,"
                        Else
                            query = query & "0,"
                        End If
                        query = query & IA(rd2.Item("jumlah")) & ")"
                        conn_temp.Execute(query)
                        ' The sticker heading prefers the alternate name namalain when it is
                        ' filled; it stays empty if the main item is not visible.
                        If IP(rd2.Item("namalain")) <> "" Then
                            reportjenis = IP(rd2.Item("namalain"))
                        Else
                            reportjenis = IP(rd2.Item("nama"))
                        End If
                    End If
                    If TextTipePrint.Text = "BON" Then
                        b = New Barang(IP(rd2.Item("nama")), conn, False)
                        b.AddPenjualan(IA(rd2.Item("jumlah")), Now.Date)
                    End If
                Else
                    ' For a plain item the same transaction lookup also fetches statusdinein,
                    ' which the sticker shows.
                    IsMainOrderPaket = False
                    query = "select name, idhari, statusdinein from transaksi where transaksi_id = '" & tidSql & "' "
                    SQLCommand2(conn_sql2, rd2, query)
                    If rd2.Read Then
                        If rd2.Item("name") = "" Then
                            hari = rd2.Item("idhari")
                        Else
                            hari = "[" & rd2.Item("idhari") & "] " & rd2.Item("name")
                        End If
                    End If

                    query = "insert into print2 values ('" & Replace(IP(rd.Item("nama")), "'", "''") & "','"
                    query = query & rd.Item("location") & "','','','','','','','','','','','','',0,0,0,"
                    If IP(rd.Item("printername")).ToString.ToUpper.IndexOf("LABEL") < 0 Then
                        query = query & "1,"
                    Else
                        query = query & "0,"
                    End If

                    If IsCaptainOrder = 1 Then
                        query = query & "1,"
                    Else
                        query = query & "0,"
                    End If
                    query = query & IA(rd.Item("jumlah")) & ")"
                    conn_temp.Execute(query)
                    ' The sticker heading shows the quantity only above 1; jumlah 3 with nama
                    ' Latte gives "3 X  Latte".
                    If IA(rd.Item("jumlah")) = 1 Then
                        reportjenis = IP(rd("nama"))
                    Else
                        reportjenis = IA(rd("jumlah")) & " X  " & IP(rd("nama"))
                    End If

                    reportcatatan = IP(rd("catatan"))
                    ' Any statusdinein other than 1 is shown as Take Away.
                    If rd2.Item("statusdinein") = 1 Then
                        reportstatusdinein = "Dine In"
                    Else
                        reportstatusdinein = "Take Away"
                    End If
                End If

                ' The non-main package components, ordered by grup, become indented rows under the
                ' heading and fill the remaining sticker texts; for a plain item this query
                ' returns nothing.
                query = "select td.jumlah, nama, statusvisible, statusdisplay from TransaksiPaketDetail td " & _
                        "left join barang on td.barang_id = barang.barang_id " & _
                        "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                        "where transaksidetail_id = '" & rd.Item("transaksidetail_id") & "' " & _
                        "and statusmain <> 1 " & _
                        "order by grup "
                SQLCommand2(conn_sql2, rd2, query)
                While rd2.Read
                    If IA(rd2.Item("statusvisible")) = 1 Then
                        If IA(rd2.Item("statusdisplay")) = 1 Then
                            ' A displayed component row puts the detail line's quantity into its
                            ' text, e.g. "   2 x Rice", and 0 into field20, so only heading rows
                            ' carry a quantity.
                            query = "insert into print2 values ('   " & IA(rd.Item("jumlah")) & " x " & Replace(IP(rd2.Item("nama")), "'", "''") & "','"
                            query = query & rd.Item("location") & "','','','','','','','','','','','','',0,0,0,"
                            If IP(rd.Item("printername")).ToString.ToUpper.IndexOf("LABEL") < 0 Then
                                query = query & "1,"
                            Else
                                query = query & "0,"
                            End If

                            If IsCaptainOrder = 1 Then
                                query = query & "1,"
                            Else
                                query = query & "0,"
                            End If
                            query = query & "0)"
                            conn_temp.Execute(query)
                        End If
                        ' Displayed components fill the sticker in order: the first becomes
                        ' reportname, the second overwrites reportcatatan, and each later one is
                        ' appended comma-separated to reportstatusdinein.
                        If IA(rd2.Item("statusdisplay")) = 1 Then
                            If urut = 1 Then
                                reportname = IP(rd2.Item("nama"))
                            ElseIf urut = 2 Then
                                reportcatatan = IP(rd2.Item("nama"))
                            Else
                                If reportstatusdinein <> "" Then
                                    reportstatusdinein = reportstatusdinein & ", "
                                End If
                                reportstatusdinein = reportstatusdinein & IP(rd2.Item("nama"))
                            End If

                        End If
                        ' urut counts every visible component, displayed or not. With visible
                        ' components A (shown), B (not shown) and C (shown), A becomes reportname,
                        ' B takes slot 2 without filling it, and C is appended to
                        ' reportstatusdinein.
                        urut += 1
                    End If
                    ' On a first print, each component, visible or not, is booked as a sale with
                    ' its own package quantity.
                    If TextTipePrint.Text = "BON" Then
                        b = New Barang(IP(rd2.Item("nama")), conn, False)
                        b.AddPenjualan(IA(rd2.Item("jumlah")), Now.Date)
                    End If
                End While
                ' A non-empty line note adds an indented "[note]" row with quantity 0 after the
                ' components.
                If IP(rd("catatan")) <> "" Then
                    query = "insert into print2 values ('   [" & Replace(IP(rd.Item("catatan")), "'", "''") & "]','"
                    query = query & rd.Item("location") & "','','','','','','','','','','','','',0,0,0,"
                    If IP(rd.Item("printername")).ToString.ToUpper.IndexOf("LABEL") < 0 Then
                        query = query & "1,"
                    Else
                        query = query & "0,"
                    End If

                    If IsCaptainOrder = 1 Then
                        query = query & "1,"
                    Else
                        query = query & "0,"
                    End If
                    query = query & "0)"
                    conn_temp.Execute(query)
                End If
                ' The line is marked printed through the main ADODB connection, on a reprint too,
                ' so the next normal call does not select it again.
                query = "update transaksidetail set statuscetak = 1 where transaksidetail_id = '" & rd.Item("transaksidetail_id") & "' "
                conn.Execute(query)
                ' For a label printer the text from Print_Stiker is sent through RawPrinterHelper
                ' with location as the printer: once for a plain item, and once per unit of the
                ' detail line's jumlah for a package, e.g. jumlah 3 gives three stickers.
                If IP(rd("printername")).ToString.ToUpper.IndexOf("LABEL") >= 0 Then
                    Dim PrintDialog1 As New PrintDialog()
                    If IsMainOrderPaket = False Then
                        PrintDialog1.PrinterSettings = New PrinterSettings
                        RawPrinterHelper.SendStringToPrinter(rd.Item("location"), Print_Stiker(hari, reportjenis, reportname, reportcatatan, reportstatusdinein))
                    Else
                        For ii As Integer = 1 To IA(rd.Item("jumlah"))
                            PrintDialog1.PrinterSettings = New PrinterSettings
                            RawPrinterHelper.SendStringToPrinter(rd.Item("location"), Print_Stiker(hari, reportjenis, reportname, reportcatatan, reportstatusdinein))
                        Next
                    End If

                End If
            End While
            ' Second phase: each distinct location in PRINT2 is handled as one destination
            ' printer.
            query = "SELECT DISTINCT FIELD02 FROM PRINT2 "
            SQLCommand(conn_temp, rs3, query)
            While Not rs3.EOF
                ' With captain order on, this location's rows are copied into piutang_temporary
                ' with their name and field20 quantity, so after the loop the table holds rows
                ' from every location for one combined report.
                If IsCaptainOrder = 1 Then
                    query = "select * from print2 where field02 = '" & rs3.Fields("field02").Value & "' and field19 = 1 "
                    SQLCommand(conn_temp, rs2, query)
                    While Not rs2.EOF
                        query = "insert into piutang_temporary values ('" & Replace(rs2.Fields("field01").Value & "", "'", "''") & "','','',0,0,0,0,0," & IA(rs2.Fields("field20").Value) & ")"
                        conn_temp.Execute(query)
                        rs2.Move(1)
                    End While
                End If

                ' PRINT is emptied and refilled for each location, so when that location's report
                ' prints it holds only its non-label rows (field18 = 1); rows with an empty
                ' location are left out.
                query = "DELETE FROM PRINT"
                conn_temp.Execute(query)
                query = "select * from print2 where field02 = '" & rs3.Fields("field02").Value & "' and field02 <> '' and field18 = 1 "
                SQLCommand(conn_temp, rs2, query)
                If Not rs2.EOF Then
                    While Not rs2.EOF
                        query = "insert into print values ('" & Replace(rs2.Fields("field01").Value & "", "'", "''") & "','','','','','','','','','','','','','',0,0,0,0,0," & IA(rs2.Fields("field20").Value) & ")"
                        conn_temp.Execute(query)
                        rs2.Move(1)
                    End While
                    query = "SELECT * FROM PRINT"
                    SQLCommand(conn_temp, rs2, query)
                    While Not rs2.EOF
                        rs2.Move(1)
                    End While

                    ' rd can be reused on conn_sql here because the detail-line loop has finished
                    ' with it. The report receives PIC from the employee joined by karyawan_id,
                    ' Meja from idhari, Nama from LabelNama, and Info from the branch row.
                    cc = New ReportOrder
                    query = "select transaksi.*, karyawan.nama karyawan from transaksi left join karyawan on transaksi.karyawan_id = karyawan.karyawan_id where transaksi_id = '" & tidSql & "' "
                    SQLCommand2(conn_sql, rd, query)
                    If rd.Read Then
                        pv = New ParameterDiscreteValue
                        pvs = New ParameterValues
                        pv.Value = IP(rd("karyawan"))
                        pvs.Add(pv)
                        cc.DataDefinition.ParameterFields("PIC").ApplyCurrentValues(pvs)
                        pv = New ParameterDiscreteValue
                        pvs = New ParameterValues
                        pv.Value = rd.Item("idhari")
                        pvs.Add(pv)
                        cc.DataDefinition.ParameterFields("Meja").ApplyCurrentValues(pvs)
                        pv = New ParameterDiscreteValue
                        pvs = New ParameterValues
                        pv.Value = LabelNama.Text
                        pvs.Add(pv)
                        cc.DataDefinition.ParameterFields("Nama").ApplyCurrentValues(pvs)
                        Dim pesanprinter As String = ""
                        ' Info joins the branch Name, Address, City, Phone and Email with CRLF and
                        ' skips empty values without leaving blank lines; Name "Cafe", an empty
                        ' Address and City "Town" give "Cafe" CRLF "Town".
                        query = "select * from branch "
                        SQLCommand2(conn_sql2, rd2, query)
                        If rd2.Read Then
                            pesanprinter = IP(rd2("Name"))
                            If IP(rd2("Address")) <> "" Then
                                If pesanprinter.Length > 0 Then
                                    pesanprinter = pesanprinter & vbCrLf
                                End If
                                pesanprinter = pesanprinter & IP(rd2("Address"))
                            End If
                            If IP(rd2("City")) <> "" Then
                                If pesanprinter.Length > 0 Then
                                    pesanprinter = pesanprinter & vbCrLf
                                End If
                                pesanprinter = pesanprinter & IP(rd2("City"))
                            End If
                            If IP(rd2("Phone")) <> "" Then
                                If pesanprinter.Length > 0 Then
                                    pesanprinter = pesanprinter & vbCrLf
                                End If
                                pesanprinter = pesanprinter & IP(rd2("Phone"))
                            End If
                            If IP(rd2("Email")) <> "" Then
                                If pesanprinter.Length > 0 Then
                                    pesanprinter = pesanprinter & vbCrLf
                                End If
                                pesanprinter = pesanprinter & IP(rd2("Email"))
                            End If
                        End If
                        pv = New ParameterDiscreteValue
                        pvs = New ParameterValues
                        pv.Value = pesanprinter
                        pvs.Add(pv)
                        cc.DataDefinition.ParameterFields("Info").ApplyCurrentValues(pvs)
                    End If

                    ' The order report goes to the printer whose name is this location, one copy.
                    cc.PrintOptions.PrinterName = rs3.Fields("field02").Value

                    cc.PrintToPrinter(1, False, 0, 0)
                End If
                rs3.Move(1)
            End While

            ' Third phase: the captain-order report prints only if piutang_temporary received
            ' rows, which happens only with PrintCaptainOrder = 1.
            query = "SELECT * FROM piutang_temporary"
            SQLCommand(conn_temp, rs2, query)
            If Not rs2.EOF Then
                While Not rs2.EOF
                    rs2.Move(1)
                End While
                ' It gets the same four parameters as the per-location report, but no printer name
                ' is set on it.
                Dim crl As New ReportCaptainOrder
                query = "select transaksi.*, karyawan.nama karyawan from transaksi left join karyawan on transaksi.karyawan_id = karyawan.karyawan_id where transaksi_id = '" & tidSql & "' "
                SQLCommand2(conn_sql, rd, query)
                If rd.Read Then
                    pv = New ParameterDiscreteValue
                    pvs = New ParameterValues
                    pv.Value = IP(rd("karyawan"))
                    pvs.Add(pv)
                    crl.DataDefinition.ParameterFields("PIC").ApplyCurrentValues(pvs)
                    pv = New ParameterDiscreteValue
                    pvs = New ParameterValues
                    pv.Value = rd.Item("idhari")
                    pvs.Add(pv)
                    crl.DataDefinition.ParameterFields("Meja").ApplyCurrentValues(pvs)
                    pv = New ParameterDiscreteValue
                    pvs = New ParameterValues
                    pv.Value = LabelNama.Text
                    pvs.Add(pv)
                    crl.DataDefinition.ParameterFields("Nama").ApplyCurrentValues(pvs)
                    Dim pesanprinter As String = ""
                    query = "select * from branch "
                    SQLCommand2(conn_sql2, rd2, query)
                    If rd2.Read Then
                        pesanprinter = IP(rd2("Name"))
                        If IP(rd2("Address")) <> "" Then
                            If pesanprinter.Length > 0 Then
                                pesanprinter = pesanprinter & vbCrLf
                            End If
                            pesanprinter = pesanprinter & IP(rd2("Address"))
                        End If
                        If IP(rd2("City")) <> "" Then
                            If pesanprinter.Length > 0 Then
                                pesanprinter = pesanprinter & vbCrLf
                            End If
                            pesanprinter = pesanprinter & IP(rd2("City"))
                        End If
                        If IP(rd2("Phone")) <> "" Then
                            If pesanprinter.Length > 0 Then
                                pesanprinter = pesanprinter & vbCrLf
                            End If
                            pesanprinter = pesanprinter & IP(rd2("Phone"))
                        End If
                        If IP(rd2("Email")) <> "" Then
                            If pesanprinter.Length > 0 Then
                                pesanprinter = pesanprinter & vbCrLf
                            End If
                            pesanprinter = pesanprinter & IP(rd2("Email"))
                        End If
                    End If
                    pv = New ParameterDiscreteValue
                    pvs = New ParameterValues
                    pv.Value = pesanprinter
                    pvs.Add(pv)
                    crl.DataDefinition.ParameterFields("Info").ApplyCurrentValues(pvs)
                    crl.PrintToPrinter(1, False, 0, 0)
                End If

            End If
            ' The early Exit Sub paths all leave before the wait cursor is set, so only a run that
            ' reaches this point has to restore it.
            Cursor = Cursors.Default
        Finally
            ' Finally disposes all three connections on every way out of the Try, including the
            ' early Exit Sub returns.
            conn_sql3.Dispose()
            conn_sql.Dispose()
            conn_sql2.Dispose()
        End Try
    End Sub

End Class
