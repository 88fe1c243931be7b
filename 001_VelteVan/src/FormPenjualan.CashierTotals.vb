' Refreshes the cashier panel for one transaction, either for every split bill or for the one
' split whose number is in TextBayar. It reloads the recorded payments, reads the service and tax
' percentages from the master table and rebuilds the order lines. Each order line and its package
' components are first written into the PRINT table on conn_temp, then read back to fill the order
' grid and the per-split subtotals. PRINT must be filled before it is read, and the service and
' tax fields must be set before the grand total is computed. The grand total and the change are
' then derived, and the transaction row is updated.
Imports ADODB
Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TID selects the detail lines, while the payment query and the final update use TextIDC.Text
    ''' instead.
    ''' </summary>
    Private Sub Fill_OrderDetail(ByVal TID As String)
        Dim rs As New Recordset
        Dim rsCust As New Recordset
        Dim rsMaster As New Recordset
        Dim grid As CurrencyManager
        Dim tSource As DataView
        Dim drowCust As DataRow
        Dim count As Integer
        Dim idx As Integer
        Dim hrg As Double
        Dim nama As String
        Dim namaplain As String
        Dim jml As Double
        Dim X As Double


        ' Clearing is required because the loops below add each amount onto the current text of
        ' TextTotalC and of the bill labels, so stale values would be summed in.
        TextTotalC.Text = ""
        TextServiceC.Text = ""
        TextTaxC.Text = ""
        TextGrandTotalC.Text = ""
        TextBayarC.Text = ""
        TextKembaliC.Text = ""
        TextPembayaranID.Text = ""
        TextPosPembayaran.Text = ""

        ' Bill buttons 2 to 7 are hidden here and shown again up to the split count in TextBayar;
        ' ButtonBill1 is not touched.
        ButtonBill2.Visible = False
        LabelInfoBill2.Visible = False
        ButtonBill3.Visible = False
        LabelInfoBill3.Visible = False
        ButtonBill4.Visible = False
        LabelInfoBill4.Visible = False
        ButtonBill5.Visible = False
        LabelInfoBill5.Visible = False
        ButtonBill6.Visible = False
        LabelInfoBill6.Visible = False
        ButtonBill7.Visible = False
        LabelInfoBill7.Visible = False

        LabelAll.Text = ""
        LabelUnGrup.Text = ""
        LabelInfoBill1.Text = ""
        LabelInfoBill2.Text = ""
        LabelInfoBill3.Text = ""
        LabelInfoBill4.Text = ""
        LabelInfoBill5.Text = ""
        LabelInfoBill6.Text = ""
        LabelInfoBill7.Text = ""


        ' For example, TextBayar "3" passes the first two tests, so bills 2 and 3 become visible
        ' and bills 4 to 7 stay hidden.
        If IA(TextBayar.Text) >= 2 Then
            ButtonBill2.Visible = True
            LabelInfoBill2.Visible = True
        End If
        If IA(TextBayar.Text) >= 3 Then
            ButtonBill3.Visible = True
            LabelInfoBill3.Visible = True
        End If
        If IA(TextBayar.Text) >= 4 Then
            ButtonBill4.Visible = True
            LabelInfoBill4.Visible = True
        End If
        If IA(TextBayar.Text) >= 5 Then
            ButtonBill5.Visible = True
            LabelInfoBill5.Visible = True
        End If
        If IA(TextBayar.Text) >= 6 Then
            ButtonBill6.Visible = True
            LabelInfoBill6.Visible = True
        End If
        If IA(TextBayar.Text) >= 7 Then
            ButtonBill7.Visible = True
            LabelInfoBill7.Visible = True
        End If

        ' X collects the raw payment amounts, while the grid shows each one in its formatted form.
        X = 0
        grid = CType(BindingContext(DataGridPembayaran.DataSource, DataGridPembayaran.DataMember), CurrencyManager)
        tSource = CType(grid.List, DataView)
        count = grid.Count - 1
        ' Rows are removed from the last index down, so removing one never shifts the index of a
        ' row still to be removed.
        For idx = count To 0 Step -1
            grid.RemoveAt(idx)
        Next
        ' Only payments with a positive amount count, and when a split number is given, only
        ' payments for that split.
        query = "" & _
        "SELECT Pembayaran_ID, TipePembayaran, JumlahBayar " & _
        "FROM Pembayaran " & _
        "WHERE Transaksi_ID = '" & Replace(TextIDC.Text, "'", "''") & "' and JumlahBayar > 0 "
        If TextBayar.Text <> "" Then query = query & "AND NoSplit = " & Val(TextBayar.Text) & " "
        SQLCommand(conn, rs, query)
        Do While Not rs.EOF
            drowCust = tCustPembayaran.NewRow()
            drowCust(0) = IP(rs.Fields("Pembayaran_ID").Value)
            drowCust(1) = IP(rs.Fields("TipePembayaran").Value)
            drowCust(2) = Angka(IA(rs.Fields("JumlahBayar").Value))
            X += IA(rs.Fields("JumlahBayar").Value)
            tCustPembayaran.Rows.Add(drowCust)
            rs.Move(1)
        Loop

        ' The paid amount shown is the sum of the loaded payments and is later compared with the
        ' grand total.
        TextBayarC.Text = Angka(X)

        ' Only the first row of master is read; if the table is empty, the service and tax fields
        ' stay blank.
        query = "select * from master"
        SQLCommand(conn, rsMaster, query)
        If Not rsMaster.EOF Then
            TextServiceC.Text = IA(rsMaster.Fields("service").Value)
            TextTaxC.Text = IA(rsMaster.Fields("PPN1").Value)
        End If

        grid = CType(BindingContext(DataGridOrder.DataSource, DataGridOrder.DataMember), CurrencyManager)
        tSource = CType(grid.List, DataView)
        count = grid.Count - 1
        ' Deletion is enabled only while the order grid is emptied, and the view is left
        ' non-deletable again afterwards.
        tSource.AllowDelete = True
        For idx = count To 0 Step -1
            grid.RemoveAt(idx)
        Next
        tSource.AllowDelete = False


        ' cnt numbers every PRINT row and ends up in field20, whereas cntasli numbers only main
        ' lines and ends up in field19; component rows store 0 there.
        Dim cnt As Integer = 1
        Dim cntasli As Integer = 1
        ' PRINT and PRINT2 on conn_temp are emptied first so the read-back below sees only this
        ' transaction's rows.
        query = "DELETE FROM PRINT"
        conn_temp.Execute(query)
        query = "DELETE FROM PRINT2"
        conn_temp.Execute(query)
        ' The price is discounted in SQL and is zero for free-of-charge lines; for example, harga
        ' 50000 with diskon 10 gives 45000. Ordering by detail id keeps PRINT rows in the order
        ' the lines were entered.
        query = "" & _
        "select masterbarang.nama, grup, statuspaket, transaksidetail_id, transaksidetail.jumlah, nosplit, statusselesai, statusfoc, " & _
        "case when statusfoc = 1 then 0 " & _
        "else harga * (1 - (diskon/100)) end harga, " & _
        "diskon, catatan " & _
        "from transaksidetail " & _
        "left join barang on transaksidetail.barang_id = barang.barang_id " & _
        "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
        "where transaksi_id = '" & Replace(TID, "'", "''") & "' "
        query = query & "order by transaksidetail_id "
        SQLCommand(conn, rs, query)
        Do While Not rs.EOF
            jml = IA(rs.Fields("jumlah").Value)
            hrg = IA(rs.Fields("harga").Value)
            ' nama is the item name followed by the statusfoc value. For packages it also receives
            ' each extra component's name and statusfoc, and it is stored in field03 of every
            ' PRINT row for that line.
            nama = IP(rs.Fields("nama").Value) & IA(rs.Fields("statusfoc").Value)
            namaplain = IP(rs.Fields("nama").Value)
            'JIKA STATUSPAKET = 1
            If IA(rs.Fields("statuspaket").Value) = 1 Then
                query = "" & _
                "select nama, td.jumlah, td.harga * (1 - (td.diskon/100)) harga, statusfoc " & _
                "from TransaksiPaketDetail td " & _
                "left join barang on td.barang_id = barang.barang_id " & _
                "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                "where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' " & _
                "and statusvisible = 1 and statusmain = 1 " & _
                "order by TransaksiPaketDetail_ID "
                SQLCommand(conn, rsMaster, query)
                If Not rsMaster.EOF Then
                    namaplain = IP(rsMaster.Fields("nama").Value)
                    nama = IP(rsMaster.Fields("nama").Value) & IA(rs.Fields("statusfoc").Value)
                    jml = Angka(IA(rsMaster.Fields("jumlah").Value))
                    If IA(rsMaster.Fields("statusfoc").Value) <> 1 Then
                        hrg = Angka(IA(rsMaster.Fields("harga").Value))
                    End If
                End If


                ' The extra visible components of the package, sorted by name, are appended to
                ' nama only; their amounts are handled by the component loop further down.
                query = "" & _
                "select nama, statusfoc " & _
                "from TransaksiPaketDetail td " & _
                "left join barang on td.barang_id = barang.barang_id " & _
                "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                "where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' " & _
                "and statusvisible = 1 and (harga <> 0 or statusopenitem = 1) and statusmain <> 1 " & _
                "order by nama "
                SQLCommand(conn, rsMaster, query)
                Do While Not rsMaster.EOF
                    nama = nama & (IP(rsMaster.Fields("nama").Value) & IA(rsMaster.Fields("statusfoc").Value))
                    rsMaster.Move(1)
                Loop
            End If
            ' The running total takes every line, whatever its split, so TextTotalC always covers
            ' the whole transaction. For example, jml 2 at hrg 45000 adds 90000.
            TextTotalC.Text = Angka(IA(TextTotalC.Text) + (jml * hrg))
            ' A line is written to PRINT only when no split is chosen or its nosplit equals the
            ' chosen split. PRINT columns are name, component name, combined name, group, detail
            ' id, split, eight blanks, quantity, status, price, FOC flag, line number and row
            ' number, read back below as field01 to field20.
            If (TextBayar.Text = "" Or (TextBayar.Text <> "" And IA(rs.Fields("nosplit").Value) = IA(TextBayar.Text))) Then
                query = "" & _
                "insert into print values ('" & Replace(namaplain, "'", "''") & "','','" & Replace(nama, "'", "''") & "','" & _
                    Replace(IP(rs.Fields("grup").Value), "'", "''") & "','" & _
                    Replace(IP(rs.Fields("transaksidetail_id").Value), "'", "''") & "','" & _
                    rs.Fields("nosplit").Value & "','','','','','','','','', " & _
                    jml & "," & _
                    IA(rs.Fields("statusselesai").Value) & "," & _
                    hrg & "," & _
                    IA(rs.Fields("statusfoc").Value) & "," & _
                    cntasli & "," & _
                    cnt & ")"
                conn_temp.Execute(query)
                cnt = cnt + 1
                cntasli = cntasli + 1
            End If

            ' This query runs for every line, package or not, and picks visible non-main
            ' components that have a price or are open items.
            query = "" & _
            "select td.jumlah, nama, harga * (1 - (diskon/100)) as harga, statusfoc " & _
            "from TransaksiPaketDetail td " & _
            "left join barang on td.barang_id = barang.barang_id " & _
            "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
            "where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' " & _
            "and statusvisible = 1 and (harga <> 0 or statusopenitem = 1) and statusmain <> 1 "
            SQLCommand(conn, rsMaster, query)
            Do While Not rsMaster.EOF

                ' A free-of-charge component contributes zero, both to the total and to its
                ' printed price.
                hrg = IA(rsMaster.Fields("harga").Value)
                If IA(rsMaster.Fields("statusfoc").Value) = 1 Then
                    hrg = 0
                End If


                ' The total uses the component's own quantity times the component price, the
                ' same quantity the printed line carries.
                TextTotalC.Text = Angka(IA(TextTotalC.Text) + (IA(rsMaster.Fields("jumlah").Value) * hrg))
                If (TextBayar.Text = "" Or (TextBayar.Text <> "" And IA(rs.Fields("nosplit").Value) = IA(TextBayar.Text))) Then
                    ' Component rows leave field01 empty and store 0 as the line number, which
                    ' makes them appear as indented, unnumbered sub-rows when read back.
                    query = "" & _
                    "insert into print values ('','" & _
                        Replace(IP(rsMaster.Fields("nama").Value), "'", "''") & "','" & _
                        Replace(nama, "'", "''") & "','','" & _
                        Replace(IP(rs.Fields("transaksidetail_id").Value), "'", "''") & "','" & _
                        rs.Fields("nosplit").Value & "','','','','','','','',''," & _
                        IA(rsMaster.Fields("jumlah").Value) & "," & _
                        IA(rs.Fields("statusselesai").Value) & "," & _
                        hrg & "," & _
                        IA(rsMaster.Fields("statusfoc").Value) & ",0," & _
                        cnt & ")"
                    conn_temp.Execute(query)
                    cnt = cnt + 1
                End If
                rsMaster.Move(1)
            Loop
            rs.Move(1)
        Loop


        ' Every PRINT row becomes one row of tCustC, and the same rows drive the per-split
        ' subtotals.
        query = "select * from print "
        SQLCommand(conn_temp, rs, query)
        Do While Not rs.EOF
            drowCust = tCustC.NewRow
            ' Only main lines carry a non-zero field19, so component rows get a blank number.
            If IA(rs.Fields("field19").Value) <> 0 Then
                drowCust("No") = IA(rs.Fields("field19").Value)
            Else
                drowCust("No") = ""
            End If
            ' An empty field01 marks a component row, which is indented by four spaces and has no
            ' category.
            If IP(rs.Fields("field01").Value) <> "" Then
                drowCust("Item") = IP(rs.Fields("field01").Value)
                drowCust("kategori") = IP(rs.Fields("field04").Value)
            Else
                drowCust("Item") = "    " & IP(rs.Fields("field02").Value)
                drowCust("kategori") = ""
            End If
            drowCust("Notes") = ""
            drowCust("Qty") = Angka(IA(rs.Fields("field15").Value))
            drowCust("Harga") = Angka(IA(rs.Fields("field17").Value))
            drowCust("Disc") = 0
            drowCust("Num") = rs.Fields("field05").Value
            drowCust("split") = rs.Fields("field06").Value
            ' A field16 value of 1 comes from the line's statusselesai and is shown as PAID.
            If IA(rs.Fields("field16").Value) = 1 Then
                drowCust("Status") = "PAID"
            Else
                drowCust("Status") = ""
            End If
            ' LabelAll sums quantity times price only when no split is chosen, since otherwise
            ' PRINT holds just one split's rows.
            If TextBayar.Text = "" Then
                LabelAll.Text = Angka(IA(LabelAll.Text) + (IA(rs.Fields("field15").Value) * IA(rs.Fields("field17").Value)))
            End If
            ' field06 holds the split number. Split 0 sums into LabelUnGrup, and split n sums into
            ' LabelInfoBilln and reveals bill n+1, so one more bill is always offered beyond the
            ' highest split in use. Split 7 reveals nothing further, and a split outside 0 to 7 is
            ' counted in no label.
            If rs.Fields("field06").Value = 0 Then
                LabelUnGrup.Text = Angka(IA(LabelUnGrup.Text) + (IA(rs.Fields("field15").Value) * IA(rs.Fields("field17").Value)))
            ElseIf rs.Fields("field06").Value = 1 Then
                LabelInfoBill1.Text = Angka(IA(LabelInfoBill1.Text) + (IA(rs.Fields("field15").Value) * IA(rs.Fields("field17").Value)))
                ButtonBill2.Visible = True
                LabelInfoBill2.Visible = True
            ElseIf rs.Fields("field06").Value = 2 Then
                LabelInfoBill2.Text = Angka(IA(LabelInfoBill2.Text) + (IA(rs.Fields("field15").Value) * IA(rs.Fields("field17").Value)))
                ButtonBill3.Visible = True
                LabelInfoBill3.Visible = True
            ElseIf rs.Fields("field06").Value = 3 Then
                LabelInfoBill3.Text = Angka(IA(LabelInfoBill3.Text) + (IA(rs.Fields("field15").Value) * IA(rs.Fields("field17").Value)))
                ButtonBill4.Visible = True
                LabelInfoBill4.Visible = True
            ElseIf rs.Fields("field06").Value = 4 Then
                LabelInfoBill4.Text = Angka(IA(LabelInfoBill4.Text) + (IA(rs.Fields("field15").Value) * IA(rs.Fields("field17").Value)))
                ButtonBill5.Visible = True
                LabelInfoBill5.Visible = True
            ElseIf rs.Fields("field06").Value = 5 Then
                LabelInfoBill5.Text = Angka(IA(LabelInfoBill5.Text) + (IA(rs.Fields("field15").Value) * IA(rs.Fields("field17").Value)))
                ButtonBill6.Visible = True
                LabelInfoBill6.Visible = True
            ElseIf rs.Fields("field06").Value = 6 Then
                LabelInfoBill6.Text = Angka(IA(LabelInfoBill6.Text) + (IA(rs.Fields("field15").Value) * IA(rs.Fields("field17").Value)))
                ButtonBill7.Visible = True
                LabelInfoBill7.Visible = True
            ElseIf rs.Fields("field06").Value = 7 Then
                LabelInfoBill7.Text = Angka(IA(LabelInfoBill7.Text) + (IA(rs.Fields("field15").Value) * IA(rs.Fields("field17").Value)))
            End If
            tCustC.Rows.Add(drowCust)
            cnt = cnt + 1
            rs.Move(1)
        Loop

        ' The grand total is the subtotal plus service and tax as percentages of it, rounded. For
        ' example, 100000 with service 5 and tax 10 gives 100000 + 5000 + 10000 = 115000. An empty
        ' or unmatched TextBayar uses the whole-transaction TextTotalC.
        If TextBayar.Text = "1" Then
            TextGrandTotalC.Text = Angka(Math.Round(IA(LabelInfoBill1.Text) + (IA(TextServiceC.Text) / 100 * IA(LabelInfoBill1.Text)) + (IA(TextTaxC.Text) / 100 * IA(LabelInfoBill1.Text))))
        ElseIf TextBayar.Text = "2" Then
            TextGrandTotalC.Text = Angka(Math.Round(IA(LabelInfoBill2.Text) + (IA(TextServiceC.Text) / 100 * IA(LabelInfoBill2.Text)) + (IA(TextTaxC.Text) / 100 * IA(LabelInfoBill2.Text))))
        ElseIf TextBayar.Text = "3" Then
            TextGrandTotalC.Text = Angka(Math.Round(IA(LabelInfoBill3.Text) + (IA(TextServiceC.Text) / 100 * IA(LabelInfoBill3.Text)) + (IA(TextTaxC.Text) / 100 * IA(LabelInfoBill3.Text))))
        ElseIf TextBayar.Text = "4" Then
            TextGrandTotalC.Text = Angka(Math.Round(IA(LabelInfoBill4.Text) + (IA(TextServiceC.Text) / 100 * IA(LabelInfoBill4.Text)) + (IA(TextTaxC.Text) / 100 * IA(LabelInfoBill4.Text))))
        ElseIf TextBayar.Text = "5" Then
            TextGrandTotalC.Text = Angka(Math.Round(IA(LabelInfoBill5.Text) + (IA(TextServiceC.Text) / 100 * IA(LabelInfoBill5.Text)) + (IA(TextTaxC.Text) / 100 * IA(LabelInfoBill5.Text))))
        ElseIf TextBayar.Text = "6" Then
            TextGrandTotalC.Text = Angka(Math.Round(IA(LabelInfoBill6.Text) + (IA(TextServiceC.Text) / 100 * IA(LabelInfoBill6.Text)) + (IA(TextTaxC.Text) / 100 * IA(LabelInfoBill6.Text))))
        ElseIf TextBayar.Text = "7" Then
            TextGrandTotalC.Text = Angka(Math.Round(IA(LabelInfoBill7.Text) + (IA(TextServiceC.Text) / 100 * IA(LabelInfoBill7.Text)) + (IA(TextTaxC.Text) / 100 * IA(LabelInfoBill7.Text))))
        ElseIf TextBayar.Text = "0" Then
            TextGrandTotalC.Text = Angka(Math.Round(IA(LabelUnGrup.Text) + (IA(TextServiceC.Text) / 100 * IA(LabelUnGrup.Text)) + (IA(TextTaxC.Text) / 100 * IA(LabelUnGrup.Text))))
        Else
            TextGrandTotalC.Text = Angka(Math.Round(IA(TextTotalC.Text) + (IA(TextServiceC.Text) / 100 * IA(TextTotalC.Text)) + (IA(TextTaxC.Text) / 100 * IA(TextTotalC.Text))))
        End If


        ' The change is the paid amount minus the grand total. For example, 120000 paid against
        ' 115000 gives 5000, and an underpayment gives a negative value.
        TextKembaliC.Text = Angka(IA(TextBayarC.Text) - IA(TextGrandTotalC.Text))
        ' The stored Total is always the whole-transaction amount with service and tax added,
        ' unrounded, whichever split is shown. The same update records the percentages used and
        ' the cashier's employee id.
        query = "" & _
        "update transaksi set service = " & IA(TextServiceC.Text) & ", " & _
        "PPN1 = " & IA(TextTaxC.Text) & ", " & _
        "Kasir_ID = '" & userLevel.PegawaiID & "', " & _
        "Total = " & (IA(TextTotalC.Text) + (IA(TextServiceC.Text) / 100 * IA(TextTotalC.Text)) + (IA(TextTaxC.Text) / 100 * IA(TextTotalC.Text))) & " " & _
        "where transaksi_id = '" & Replace(TextIDC.Text, "'", "''") & "' "
        ExecuteQuery(conn, query)

        ' grid is the order grid's CurrencyManager.
        DataGridOrder.ScrollToRow(grid.Count - 1)
    End Sub
End Class
