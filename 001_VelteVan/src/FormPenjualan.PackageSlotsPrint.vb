Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows one candidate button for a set-menu slot and marks it pressed when its name equals
    ''' that slot's current choice. NumPaket 0 is the main dish with two buttons (counter 0 or 1),
    ''' and NumPaket 1 to 3 are the side slots with six buttons each (counter 0 to 5). Any other
    ''' NumPaket or counter changes nothing, and no button is hidden here. Only the current row's
    ''' "Nama" is read, and the recordset position is not moved.
    ''' </summary>
    Private Sub Create_Paket(rs As ADODB.Recordset, NumPaket As Integer, counter As Integer)
        Dim rs2 As New ADODB.Recordset
        ' Example: NumPaket 2 with counter 3 fills ButtonP2_4 and compares against LabelP2Pilih.
        ' That is the same text Set_P2 saves as the previous name before a swap.
        If NumPaket = 1 Then
            If counter = 0 Then
                ButtonP1_1.Visible = True
                ButtonP1_1.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP1Pilih.Text Then
                    ' Popup marks the chosen candidate and Flat marks the rest, the same styles
                    ' Set_P1 applies on click. A redraw after paging therefore keeps the current
                    ' choice highlighted.
                    ButtonP1_1.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP1_1.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 1 Then
                ButtonP1_2.Visible = True
                ButtonP1_2.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP1Pilih.Text Then
                    ButtonP1_2.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP1_2.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 2 Then
                ButtonP1_3.Visible = True
                ButtonP1_3.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP1Pilih.Text Then
                    ButtonP1_3.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP1_3.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 3 Then
                ButtonP1_4.Visible = True
                ButtonP1_4.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP1Pilih.Text Then
                    ButtonP1_4.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP1_4.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 4 Then
                ButtonP1_5.Visible = True
                ButtonP1_5.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP1Pilih.Text Then
                    ButtonP1_5.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP1_5.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 5 Then
                ButtonP1_6.Visible = True
                ButtonP1_6.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP1Pilih.Text Then
                    ButtonP1_6.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP1_6.FlatStyle = FlatStyle.Flat
                End If
            End If
        ElseIf NumPaket = 2 Then
            If counter = 0 Then
                ButtonP2_1.Visible = True
                ButtonP2_1.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP2Pilih.Text Then
                    ButtonP2_1.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP2_1.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 1 Then
                ButtonP2_2.Visible = True
                ButtonP2_2.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP2Pilih.Text Then
                    ButtonP2_2.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP2_2.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 2 Then
                ButtonP2_3.Visible = True
                ButtonP2_3.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP2Pilih.Text Then
                    ButtonP2_3.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP2_3.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 3 Then
                ButtonP2_4.Visible = True
                ButtonP2_4.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP2Pilih.Text Then
                    ButtonP2_4.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP2_4.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 4 Then
                ButtonP2_5.Visible = True
                ButtonP2_5.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP2Pilih.Text Then
                    ButtonP2_5.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP2_5.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 5 Then
                ButtonP2_6.Visible = True
                ButtonP2_6.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP2Pilih.Text Then
                    ButtonP2_6.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP2_6.FlatStyle = FlatStyle.Flat
                End If
            End If
        ElseIf NumPaket = 3 Then
            If counter = 0 Then
                ButtonP3_1.Visible = True
                ButtonP3_1.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP3Pilih.Text Then
                    ButtonP3_1.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP3_1.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 1 Then
                ButtonP3_2.Visible = True
                ButtonP3_2.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP3Pilih.Text Then
                    ButtonP3_2.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP3_2.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 2 Then
                ButtonP3_3.Visible = True
                ButtonP3_3.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP3Pilih.Text Then
                    ButtonP3_3.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP3_3.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 3 Then
                ButtonP3_4.Visible = True
                ButtonP3_4.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP3Pilih.Text Then
                    ButtonP3_4.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP3_4.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 4 Then
                ButtonP3_5.Visible = True
                ButtonP3_5.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP3Pilih.Text Then
                    ButtonP3_5.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP3_5.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 5 Then
                ButtonP3_6.Visible = True
                ButtonP3_6.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = LabelP3Pilih.Text Then
                    ButtonP3_6.FlatStyle = FlatStyle.Popup
                Else
                    ButtonP3_6.FlatStyle = FlatStyle.Flat
                End If
            End If
        ElseIf NumPaket = 0 Then
            ' The main dish compares against TextUtamaPilih, the field Set_Utama writes, instead
            ' of a label.
            If counter = 0 Then
                ButtonUtama1.Visible = True
                ButtonUtama1.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = TextUtamaPilih.Text Then
                    ButtonUtama1.FlatStyle = FlatStyle.Popup
                Else
                    ButtonUtama1.FlatStyle = FlatStyle.Flat
                End If
            ElseIf counter = 1 Then
                ButtonUtama2.Visible = True
                ButtonUtama2.Text = rs.Fields("Nama").Value
                If rs.Fields("Nama").Value = TextUtamaPilih.Text Then
                    ButtonUtama2.FlatStyle = FlatStyle.Popup
                Else
                    ButtonUtama2.FlatStyle = FlatStyle.Flat
                End If
            End If
        End If

    End Sub

    Private Sub PanelPrint_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelPrint.VisibleChanged
        ' Brings the print panel to the front each time it is shown, so it is drawn over whichever
        ' panel was visible before. Hiding it does nothing here.
        If PanelPrint.Visible = True Then
            PanelPrint.BringToFront()
        End If
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ' Prints for the transaction in TextIDC, while CetakBon works with TextIDPrint.
        PrintBon(TextIDC.Text, False)
    End Sub

    Private Sub ButtonCloseBon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCloseBon.Click
        PanelPrint.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the print panel and returns to the screen underneath. From the cashier panel, it
    ''' re-enables the panel and checks whether the transaction in TextIDC is still open
    ''' (statusselesai = 0).
    ''' </summary>
    Private Sub Call_CloseBon()
        PanelPrint.Visible = False

        If PanelKasir.Visible = True Then
            PanelKasir.Enabled = True
            Dim rs3 As New ADODB.Recordset
            query = "select * from transaksi where transaksi_id = '" & IP(TextIDC.Text) & "' " & _
                    "and statusselesai = 0 "
            Call SQLCommand(conn, rs3, query)
            If rs3.EOF = False Then
                ' The transaction is still open, so the cashier view is reloaded for the table in
                ' LabelMejaC.
                Call Set_Kasir(LabelMejaC.Text)
            Else
                ' The transaction is no longer open, for example after CetakBon finalized it, so
                ' the cashier view is closed instead.
                Call Call_ButtonCloseC()
            End If
        ElseIf PanelMenu.Visible = True Then
            ' From the menu panel, only the number-entry panels are hidden.
            PanelNumpad.Visible = False
            PanelDigit.Visible = False
        End If
    End Sub

    Private Sub ButtonCetakBon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCetakBon.Click
        Call CetakBon()
    End Sub

    ''' <summary>
    ''' Finalizes and prints a bill, and only a TextTipePrint of "BILL" does any work. The order is:
    ''' close a paid split, compare totals, and, if fully paid, mark the transaction done, rebuild
    ''' its ingredient usage and add a PRINT row. The print call follows in either case, and any
    ''' other type goes straight to Call_CloseBon.
    ''' </summary>
    Private Sub CetakBon()
        If TextTipePrint.Text = "BILL" Then
            Dim rs, rs2, rs3 As New ADODB.Recordset
            Dim totalharga, totalbayar As Double
            totalharga = 0
            totalbayar = 0
            ' When TextBayar is filled and TextBayarC is non-zero, the lines whose nosplit equals
            ' TextBayar are marked done before the totals are compared.
            If TextBayar.Text <> "" AndAlso IA(TextBayarC.Text) <> 0 Then
                query = "update transaksidetail set statusselesai = 1 where nosplit = " & IA(TextBayar.Text) & " " & _
                        "and transaksi_id = '" & IP(TextIDPrint.Text) & "' "
                conn.Execute(query)
            End If

            query = "select total from transaksi where transaksi_id = '" & IP(TextIDPrint.Text) & "' "
            Call SQLCommand(conn, rs, query)
            totalharga = IA(rs.Fields(0).Value)

            ' Rows with zero or negative jumlahbayar are left out of the sum.
            query = "select sum(jumlahbayar) from pembayaran where jumlahbayar > 0 and transaksi_id = '" & IP(TextIDPrint.Text) & "' "
            Call SQLCommand(conn, rs, query)
            totalbayar = IA(rs.Fields(0).Value)

            ' Example: a total of 150000 with payments of 100000 and 50000 sums to 150000, so the
            ' transaction is finalized. With only 100000 paid, nothing is written and the bill
            ' still prints.
            If totalbayar >= totalharga Then
                Dim tanggalout, waktuout As String
                ' The parts are not zero-padded, so 9:05:07 is written as "9:5:7" and month 3 as
                ' "3".
                tanggalout = Now.Year & "-" & Now.Month & "-" & Now.Day
                waktuout = Now.Hour & ":" & Now.Minute & ":" & Now.Second

                ' The paid sum is stored in jumlahbayar, not the bill total, so an overpayment is
                ' kept. A total of 150000 paid with 200000 stores 200000.
                query = "update transaksi set tanggalout = '" & tanggalout & " " & waktuout & "', jumlahbayar = " & totalbayar & ", statusselesai = 1 where transaksi_id = '" & IP(TextIDPrint.Text) & "' "
                conn.Execute(query)
                ' Every detail line of the transaction is closed, including splits not closed
                ' above.
                query = "update transaksidetail set statusselesai = 1 where transaksi_id = '" & IP(TextIDPrint.Text) & "' "
                conn.Execute(query)
                Call Insert_Log(conn, "Finalize Transaksi", user, "Transaksi", TextIDPrint.Text)

                ' Existing usage rows are deleted first. Running this again for the same
                ' transaction then rebuilds the ingredient list instead of adding a second copy.
                query = "delete from transaksiresepdetail where transaksi_id = '" & IP(TextIDPrint.Text) & "' "
                conn.Execute(query)

                'Insert Ingredient
                query = "select td.jumlah, masterbarang.masterbarang_id, 'detail' id from transaksidetail td left join barang on td.barang_id = barang.barang_id" & _
                        " left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where td.transaksi_id = '" & IP(TextIDPrint.Text) & "' " & _
                        "and statusresep = 1 "
                ' UNION ALL keeps duplicate rows, so two order lines of the same item each add
                ' their own quantity. The third column only tags the source table and is not read
                ' below.
                query = query & "UNION ALL "
                query = query & "select td.jumlah jumlah, masterbarang.masterbarang_id, 'paket' id from transaksipaketdetail td left join barang on td.barang_id = barang.barang_id" & _
                        " left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where td.transaksi_id = '" & IP(TextIDPrint.Text) & "' " & _
                        "and statusresep = 1 "
                Call SQLCommand(conn, rs, query)
                While rs.EOF = False

                    ' Only the first recipe returned for the item is used.
                    query = "select resep_id from resep where masterbarang_id = '" & rs.Fields("masterbarang_id").Value & "' "
                    Call SQLCommand(conn, rs2, query)
                    ' An item without a recipe adds nothing.
                    If rs2.EOF = False Then
                        ' Recipe rows of type 'BB' keep their sign and all other types are
                        ' negated, so 3 becomes -3.
                        query = "select nama, case when type = 'BB' then jumlah else -1 * jumlah end jumlah from resepdetail left join masterbarang on resepdetail.masterbarang_id = masterbarang.masterbarang_id " & _
                        "where resep_id = '" & rs2.Fields("resep_id").Value & "' "
                        Call SQLCommand(conn, rs3, query)
                        While rs3.EOF = False
                            Dim Bahan As New Barang(rs3.Fields("nama").Value, conn, False)
                            ' Usage is the line quantity times the recipe quantity. For example, 2
                            ' portions of a recipe row of 0.5 records 1, and a non-BB row of 3
                            ' gives 2 × -3 = -6. The ingredient is looked up by name through
                            ' Barang to get its MasterBarang_ID.
                            Call Insert_ResepDetail(Bahan.MasterBarang_ID, IA(rs.Fields("jumlah").Value) * IA(rs3.Fields("jumlah").Value), rs2.Fields("resep_id").Value)
                            rs3.Move(1)
                        End While
                    End If
                    rs.Move(1)
                End While

                ' A PRINT row tagged TRANSAKSI with the value 1 is added only when the bill was
                ' settled.
                query = "INSERT INTO [PRINT] (" & AN(conn, "PRINT") & ") VALUES ('" & IP(TextIDPrint.Text) & "','TRANSAKSI',1)"
                conn.Execute(query)
            End If
            ' Runs for every BILL, whether or not it was paid in full.
            cc.PrintToPrinter(1, False, 0, 0)
        End If
        ' Runs for every print type, so the panel always closes after this button.
        Call Call_CloseBon()
    End Sub

    ''' <summary>
    ''' Records how much of each stocked ingredient an item uses, expanding recipes down through
    ''' sub-recipes. Jml is the quantity already multiplied through the levels above, and ResepID is
    ''' the recipe the ingredient was read from.
    ''' </summary>
    Public Sub Insert_ResepDetail(ByVal MBID As String, ByVal Jml As Double, ByVal ResepID As String)
        Dim rs, rs2, rs3 As New ADODB.Recordset
        Dim Ingre As Barang
        query = "select nama, statusinventory, statusresep from masterbarang where masterbarang_id = '" & MBID & "' "
        Call SQLCommand(conn, rs, query)
        ' An item with statusinventory = 1 is a leaf and gets one row. Otherwise, statusresep = 1
        ' expands its recipe, and an item with neither flag records nothing. Recursion ends only
        ' at stocked items or at items with no recipe.
        If rs.Fields("statusinventory").Value = 1 Then
            ' Only recorded here: the kitchen print (PrintBon) already booked the ingredient's stock.
            Ingre = New Barang(rs.Fields("nama").Value, conn, False)
            ' Invariant culture keeps the decimal point a period, so 1.5 is written as 1.5 and not
            ' as 1,5. A comma there would split the VALUES list.
            query = "INSERT INTO transaksiresepdetail (" & AN(conn, "transaksiresepdetail") & ") VALUES ('" & Ingre.Barang_ID & "'," & Jml.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & ResepID & "','" & IP(TextIDPrint.Text) & "')"
            conn.Execute(query)
        ElseIf rs.Fields("statusresep").Value = 1 Then
            ' As in CetakBon, only the first recipe for the item is expanded.
            query = "select resep_id from resep where masterbarang_id = '" & MBID & "' "
            Call SQLCommand(conn, rs2, query)
            If rs2.EOF = False Then
                query = "select nama, case when type = 'BB' then jumlah else -1 * jumlah end jumlah from resepdetail left join masterbarang on resepdetail.masterbarang_id = masterbarang.masterbarang_id " & _
                "where resep_id = '" & rs2.Fields("resep_id").Value & "' "
                Call SQLCommand(conn, rs3, query)
                While rs3.EOF = False
                    Ingre = New Barang(rs3.Fields("nama").Value, conn, False)
                    ' The multiplier grows at each level. For example, Jml 2 with a sub-recipe row
                    ' of 0.5, whose own recipe uses 4 of a stocked item, records 2 × 0.5 × 4 = 4.
                    ' The sub-recipe's ID, not the caller's, is passed down.
                    Call Insert_ResepDetail(Ingre.MasterBarang_ID, Jml * IA(rs3.Fields("jumlah").Value), rs2.Fields("resep_id").Value)
                    rs3.Move(1)
                End While
            End If
        End If
    End Sub
End Class
