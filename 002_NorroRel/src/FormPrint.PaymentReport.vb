Imports ADODB
Partial Public Class FormPrint
    Inherits System.Windows.Forms.Form

    Sub Payment(ByVal dari As Date, ByVal sampai As Date, ByVal tp As String, ByVal detail As Boolean)
        ' Both work tables are emptied first so that the report shows only this run's rows: Print
        ' holds the payment lines and Print2 holds the item lines.
        query = "DELETE FROM Print"
        conn_temp.Execute(query)
        query = "DELETE FROM Print2"
        conn_temp.Execute(query)

        Cursor = Cursors.WaitCursor

        ' Running sequence number written into the last Print column (FIELD20). It is the key that
        ' the cash branch uses to find a row to update again.
        Dim ll As Integer = 0
        ' Accumulates every TRANSAKSI_ID already handled, each wrapped in quotes. It is used to
        ' write item detail once per transaction, even when the transaction has several payment
        ' rows.
        Dim lastx As String = ""
        ' Dates are compared as yyyy-mm-dd text, with both ends inclusive. Because PEMBAYARAN is a
        ' LEFT JOIN, one transaction yields one row per payment.
        query = "SELECT TRANSAKSI.TRANSAKSI_ID, IDHARI, TANGGALOUT, PEMBAYARAN.JUMLAHBAYAR, KARYAWAN.NAMA , TIPEPEMBAYARAN FROM TRANSAKSI LEFT JOIN PEMBAYARAN ON TRANSAKSI.TRANSAKSI_ID = PEMBAYARAN.TRANSAKSI_ID LEFT JOIN KARYAWAN ON TRANSAKSI.KASIR_ID = KARYAWAN.KARYAWAN_ID" & " WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(sampai) & "' AND STATUSSELESAI = 1 "
        ' An empty tp keeps every payment type. Otherwise only the exact type is kept, with quotes
        ' doubled.
        If tp <> "" Then
            query = query & "AND TIPEPEMBAYARAN = '" & tp.Replace("'", "''") & "' "
        End If
        ' Sorting by date, then IDHARI, fixes the order in which the sequence numbers in ll are
        ' handed out.
        query = query & "ORDER BY TANGGALOUT, IDHARI "
        SQLCommand(conn, rs, query)

        While rs.EOF = False
            '' ==== CEK PEMBAYARAN CASH
            If IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString.IndexOf("CASH") >= 0 Or IP(rs.Fields("TIPEPEMBAYARAN").Value).ToString.IndexOf("TUNAI") >= 0 Then
                ' A payment type containing CASH or TUNAI is merged by case-sensitive match. The
                ' lookup is for an existing Print row with the same transaction, date, cashier and
                ' type.
                query = "SELECT FIELD20 FROM PRINT WHERE FIELD05 = '" & SqlText(rs.Fields("TRANSAKSI_ID").Value) & "' " & "AND FIELD02 = '" & rs.Fields("TANGGALOUT").Value & "' " & "AND FIELD03 = '" & IP(rs.Fields("NAMA").Value) & "' " & "AND FIELD04 = '" & SqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "' "
                SQLCommand(conn_temp, rs2, query)
                ' No matching row yet, so the amount goes into FIELD15 and the current ll into
                ' FIELD20.
                If rs2.EOF = True Then
                    query = "INSERT INTO Print VALUES ('" & SqlText(rs.Fields("IDHARI").Value) & "','" & rs.Fields("TANGGALOUT").Value & "','" & IP(rs.Fields("NAMA").Value) & "','" & SqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "','" & SqlText(rs.Fields("TRANSAKSI_ID").Value) & "','','','','','','','','',''," & IA(rs.Fields("JUMLAHBAYAR").Value) & ",0,0,0,0," & ll & ")"
                    conn_temp.Execute(query)
                    ll += 1
                Else
                    ' Adds to the row found above, located by its FIELD20. For example, two CASH
                    ' payments of 50000 and 20000 on one transaction end as one row of 70000.
                    query = "UPDATE PRINT SET FIELD15 = FIELD15 + " & IA(rs.Fields("JUMLAHBAYAR").Value) & " " & "WHERE FIELD20 = " & IA(rs2.Fields("FIELD20").Value) & " "

                    conn_temp.Execute(query)
                End If
            Else
                ' Every other payment type gets its own row, even when the same transaction has
                ' several payments of that type.
                query = "INSERT INTO Print VALUES ('" & SqlText(rs.Fields("IDHARI").Value) & "','" & rs.Fields("TANGGALOUT").Value & "','" & IP(rs.Fields("NAMA").Value) & "','" & SqlText(rs.Fields("TIPEPEMBAYARAN").Value) & "','" & SqlText(rs.Fields("TRANSAKSI_ID").Value) & "','','','','','','','','',''," & IA(rs.Fields("JUMLAHBAYAR").Value) & ",0,0,0,0," & ll & ")"
                conn_temp.Execute(query)
                ll += 1
            End If

            ' Item detail goes to Print2 only when detail is requested. The payment rows above are
            ' written either way.
            If detail = True Then
                '' === PRINT DETAIL
                If lastx.IndexOf("'" & rs.Fields("TRANSAKSI_ID").Value & "'") < 0 Then
                    ' This check runs before lastx is updated at the end of the loop body. Only
                    ' the first payment row of a transaction writes its items, and later rows skip
                    ' them.
                    query = "SELECT T.TRANSAKSI_ID, IDHARI, T.TANGGALOUT, KARYAWAN.NAMA KASIR,STATUSFOC,DISKON,(TD.JUMLAH*TD.HARGA*((DISKON/100))) XDISKON, BARCODE, MB.NAMA, GRUP, TD.JUMLAH JUMLAH, (TD.JUMLAH*TD.HARGA) GROSS, (TD.JUMLAH*TD.HARGA*((DISKON/100))) DISCOUNT FROM TRANSAKSI T " & "LEFT JOIN TRANSAKSIDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & "LEFT JOIN KARYAWAN ON T.KASIR_ID  = KARYAWAN.KARYAWAN_ID " & "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID "
                    ' Regular sale lines priced at zero are left out.
                    query = query & "WHERE T.TRANSAKSI_ID = '" & SqlText(rs.Fields("TRANSAKSI_ID").Value) & "' " & "AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
                    SQLCommand(conn, rs2, query)
                    While rs2.EOF = False
                        Dim barcode As String = Convert.ToString(rs2.Fields("BARCODE").Value)
                        Dim item As String = Convert.ToString(rs2.Fields("NAMA").Value)
                        Dim grup As String = Convert.ToString(rs2.Fields("GRUP").Value)
                        Dim jumlah As Double = IA(rs2.Fields("JUMLAH").Value)
                        Dim gross As Double = IA(rs2.Fields("GROSS").Value)
                        Dim disc As Double = IA(rs2.Fields("DISCOUNT").Value)
                        Dim free As Double = 0
                        ' For a free-of-charge line, free takes the whole gross. XDISKON and
                        ' DISCOUNT share one expression, so disc drops to zero. With 2 x 10000 and
                        ' DISKON 10, gross is 20000, disc is 2000 - 2000 = 0 and free is 20000.
                        If IA(rs2.Fields("STATUSFOC").Value) = 1 Then
                            free = gross
                            If IA(rs2.Fields("DISKON").Value) <> 0 Then
                                disc = disc - IA(rs2.Fields("XDISKON").Value)
                            End If
                        End If
                        ' Print2 column order: group, barcode, name, IDHARI, date, cashier,
                        ' transaction id, seven blanks, then quantity, gross, discount, free and
                        ' two zeros.
                        query = "INSERT INTO Print2 VALUES ('" & grup.Replace("'", "''") & "','" & barcode.Replace("'", "''") & "','" & item.Replace("'", "''") & "','" & IA(rs2.Fields("IDHARI").Value) & "','" & rs2.Fields("TANGGALOUT").Value & "','" & IP(rs2.Fields("KASIR").Value) & "','" & SqlText(rs2.Fields("TRANSAKSI_ID").Value) & "','','','','','','',''," & jumlah & "," & gross & "," & disc & "," & free & ",0,0)"
                        conn_temp.Execute(query)
                        rs2.Move(1)
                    End While

                    ' A second pass reads package lines from TRANSAKSIPAKETDETAIL with the same
                    ' zero-price and free-of-charge rules.
                    query = "SELECT T.TRANSAKSI_ID, IDHARI, T.TANGGALOUT, KARYAWAN.NAMA KASIR,STATUSFOC,DISKON,(TD.JUMLAH*TD.HARGA*((DISKON/100))) XDISKON, BARCODE, MB.NAMA, GRUP, TD.JUMLAH JUMLAH, (TD.JUMLAH*TD.HARGA) GROSS, (TD.JUMLAH*TD.HARGA*((DISKON/100))) DISCOUNT FROM TRANSAKSI T " & "LEFT JOIN TRANSAKSIPAKETDETAIL TD ON T.TRANSAKSI_ID = TD.TRANSAKSI_ID " & "LEFT JOIN KARYAWAN ON T.KASIR_ID  = KARYAWAN.KARYAWAN_ID " & "LEFT JOIN BARANG B ON TD.BARANG_ID = B.BARANG_ID " & "LEFT JOIN MASTERBARANG MB ON B.MASTERBARANG_ID = MB.MASTERBARANG_ID "
                    ' Unlike the first pass, this pass also requires STATUSOPENITEM = 0.
                    query = query & "WHERE STATUSOPENITEM = 0 AND T.TRANSAKSI_ID = '" & SqlText(rs.Fields("TRANSAKSI_ID").Value) & "' " & "AND T.STATUSSELESAI = 1 AND HARGA <> 0 "
                    SQLCommand(conn, rs2, query)
                    While rs2.EOF = False
                        Dim barcode As String = Convert.ToString(rs2.Fields("BARCODE").Value)
                        Dim item As String = Convert.ToString(rs2.Fields("NAMA").Value)
                        Dim grup As String = Convert.ToString(rs2.Fields("GRUP").Value)

                        Dim jumlah As Double = IA(rs2.Fields("JUMLAH").Value)
                        Dim gross As Double = IA(rs2.Fields("GROSS").Value)
                        Dim disc As Double = IA(rs2.Fields("DISCOUNT").Value)
                        Dim free As Double = 0

                        If IA(rs2.Fields("STATUSFOC").Value) = 1 Then
                            free = gross
                            If IA(rs2.Fields("DISKON").Value) <> 0 Then
                                disc = disc - IA(rs2.Fields("XDISKON").Value)
                            End If
                        End If

                        query = "INSERT INTO Print2 VALUES ('" & grup.Replace("'", "''") & "','" & barcode.Replace("'", "''") & "','" & item.Replace("'", "''") & "','" & IA(rs2.Fields("IDHARI").Value) & "','" & rs2.Fields("TANGGALOUT").Value & "','" & IP(rs2.Fields("KASIR").Value) & "','" & SqlText(rs2.Fields("TRANSAKSI_ID").Value) & "','','','','','','',''," & jumlah & "," & gross & "," & disc & "," & free & ",0,0)"
                        conn_temp.Execute(query)
                        rs2.Move(1)
                    End While
                End If
            End If

            ' The quotes make the match exact, so id 12 is not taken as already seen when lastx
            ' holds '123'.
            If lastx.IndexOf("'" & rs.Fields("TRANSAKSI_ID").Value & "'") < 0 Then
                lastx = lastx & "'" & rs.Fields("TRANSAKSI_ID").Value & "'"
            End If

            rs.Move(1)
        End While

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)

        query = "SELECT TOP 1 Field01 FROM Print2"
        SQLCommand(conn_temp, rs, query)

        ' objDocument is typed Object, so the DataDefinition and ReportDefinition calls below are
        ' late-bound and resolved at run time.
        Dim objDocument = New Object

        ' The detail report reads Print2 as well as Print. The plain report is the same class that
        ' the Voucher report uses.
        If detail = True Then
            objDocument = New Report_VoucherDetail
        Else
            objDocument = New Report_Voucher
        End If

        Dim discreteParameter As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim parameter As CrystalDecisions.Shared.ParameterValue
        Dim params As CrystalDecisions.Shared.ParameterValues = New CrystalDecisions.Shared.ParameterValues
        Dim text As CrystalDecisions.CrystalReports.Engine.TextObject

        ' The ID parameter carries the date range shown on the report, in short date format.
        discreteParameter.Value = Format(dari, "d") & " - " & Format(sampai, "d")
        parameter = discreteParameter

        params.Add(parameter)

        objDocument.DataDefinition.ParameterFields("ID").ApplyCurrentValues(params)

        text = objDocument.ReportDefinition.ReportObjects.Item("Text1")
        ' The title is fixed to PAYMENT for both report classes, whatever tp filter was applied.
        text.Text = "PAYMENT"
        CrystalReportViewer.ReportSource = objDocument
        Me.CrystalReportViewer.Zoom(1)

        Cursor = Cursors.Default
    End Sub
End Class
