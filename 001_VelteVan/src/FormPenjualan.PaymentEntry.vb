' Runs the cashier panel of the sales form: it formats the amount being entered, records and voids
' payments, merges another open bill into the current one (TextIDC), and returns to the menu
' panel. Clicking a grid row stores that row's ID, and for payments its position, in text boxes
' that the join and void buttons later read, so a row must be clicked before those buttons do
' anything. Each payment is inserted into pembayaran and mirrored in tCustPembayaran. TextBayarC
' keeps the running paid sum and TextKembaliC keeps paid minus grand total, which decides when
' Call_PrintC runs.
Imports System.Data.OleDb
Imports ADODB
Imports System.Drawing.Printing

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

#Region "Kasir"
    Private Sub TextTotalBayar_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextTotalBayar.TextChanged
        ' Empty or non-numeric text is left exactly as typed.
        If IsNumeric(TextTotalBayar.Text) <> True Or TextTotalBayar.Text = "" Then
            Exit Sub
        End If
        Dim pos As Double
        pos = TextTotalBayar.Text.IndexOf(".")
        ' Once a dot appears, reformatting stops so decimals can be typed. Otherwise FormatNumber
        ' with zero decimals and digit grouping turns "1500" into "1,500", using the culture's
        ' separators.
        If pos >= 0 Then
            Exit Sub
        Else
            TextTotalBayar.Text = FormatNumber(TextTotalBayar.Text, 0, , , True)
            ' Assigning Text moves the caret, so it is put back at the end to let typing continue.
            TextTotalBayar.SelectionStart = Len(TextTotalBayar.Text)
        End If
    End Sub
    Private Sub DataGridList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridList.Click
        Dim cm As CurrencyManager
        Dim dt As DataTable
        Dim row As DataRow
        Dim view As DataView

        ' The CurrencyManager gives the current row of the bound view. Column 0 of that row is the
        ' bill ID that ButtonJoinBill reads from TextListID.
        cm = BindingContext(DataGridList.DataSource, DataGridList.DataMember)
        view = cm.List
        ' Any failure, such as an empty list, is ignored and TextListID keeps its old value.
        Try
            row = view.Item(cm.Position()).Row
            TextListID.Text = row.Item(0).ToString()

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Private Sub DataGridList_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridList.MouseUp
        Dim myHitTest As DataGrid.HitTestInfo
        Dim pt As New Point(e.X, e.Y)

        myHitTest = DataGridList.HitTest(pt)

        ' Only a hit on a cell moves the selection. The click handler is then called directly so
        ' TextListID follows the row under the pointer.
        If myHitTest.Type = DataGrid.HitTestType.Cell Then
            DataGridList.CurrentCell = New DataGridCell(myHitTest.Row, myHitTest.Column)
            DataGridList.Select(myHitTest.Row)
            DataGridList_Click(sender, e)
        End If
    End Sub
    Private Sub ButtonJoinBill_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonJoinBill.Click
        Dim rs As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset
        Dim dt As DataTable
        Dim row As DataRow
        Dim view As DataView
        ' A bill must first be picked in DataGridList.
        If TextListID.Text = "" Then
            Exit Sub
        End If
        ' Each detail line of the chosen bill is copied into the current bill under a new ID from
        ' Generate_ID, and its package lines are copied with it.
        query = "select * from transaksidetail where transaksi_id = '" & Replace(TextListID.Text, "'", "''") & "' order by transaksidetail_id "
        SQLCommand(conn, rs, query)

        Do While rs.EOF <> True
            Dim detailID, nosplit As String
            Dim InTime As Date
            Dim ID As String

            ID = Generate_ID(conn, "transaksidetail")
            ' Despite its name, this variable holds only the date part of the new timestamp. The
            ' nosplit column itself is copied from the source row. Parts are not zero-padded, so
            ' 9:05:03 becomes "9:5:3".
            nosplit = Now.Year & "-" & Now.Month & "-" & Now.Day
            InTime = Now
            detailID = InTime.Hour & ":" & Now.Minute & ":" & Now.Second

            query = "INSERT INTO transaksidetail VALUES (" & _
                    "'" & ID & "','" & _
                    Replace(rs.Fields("barang_id").Value & "", "'", "''") & "'," & _
                    rs.Fields("jumlah").Value & "," & rs.Fields("harga").Value & "," & _
                    rs.Fields("diskon").Value & ",'" & _
                    Replace(rs.Fields("catatan").Value & "", "'", "''") & "'," & _
                    IA(rs.Fields("nosplit").Value) & ",'" & _
                    nosplit & " " & detailID & "'," & _
                    IA(rs.Fields("statuscetak").Value) & "," & _
                    IA(rs.Fields("statusselesai").Value) & "," & _
                    IA(rs.Fields("statusfoc").Value) & ",'" & _
                    Replace(TextIDC.Text, "'", "''") & "')"
            ExecuteQuery(conn, query)

            ' Package lines belonging to the source detail line are read so they can be re-pointed
            ' at the new detail ID.
            query = "select * from transaksipaketdetail where transaksidetail_id = '" & Replace(rs.Fields("transaksidetail_id").Value & "", "'", "''") & "' " & _
                    "order by transaksipaketdetail_id "
            SQLCommand(conn, rs2, query)

            Do While rs2.EOF <> True
                ' Fields are copied by position. Field 0 is left out, and fields 11 and 12 are
                ' replaced by the new detail ID and the current bill ID. AN supplies the column
                ' list, whose order must match these values.
                query = "INSERT INTO TransaksiPaketDetail (" & AN(conn, "TransaksiPaketDetail") & ") VALUES (" & _
                        "'" & Replace(rs2.Fields(1).Value & "", "'", "''") & "'," & _
                        rs2.Fields(2).Value & "," & rs2.Fields(3).Value & "," & rs2.Fields(4).Value & ",'" & _
                        Replace(rs2.Fields(5).Value & "", "'", "''") & "'," & IA(rs2.Fields(6).Value) & ",'" & Replace(rs2.Fields(7).Value & "", "'", "''") & "'," & IA(rs2.Fields(8).Value) & "," & _
                        IA(rs2.Fields(9).Value) & ",'" & IP(rs2.Fields(10).Value) & "','" & ID & "','" & Replace(TextIDC.Text, "'", "''") & "'," & rs2.Fields(13).Value & ")"
                ExecuteQuery(conn, query)

                rs2.Move(1)
            Loop
            rs2.Close()
            rs.Move(1)
        Loop
        rs.Close()

        ' The source bill is deleted only after all its rows are copied. Its details, package
        ' lines, recipe lines and payments are deleted too, so payments on the merged bill are
        ' dropped, not moved.
        query = "delete from transaksi where transaksi_id = '" & Replace(TextListID.Text, "'", "''") & "' "
        ExecuteQuery(conn, query)
        query = "delete from transaksidetail where transaksi_id = '" & Replace(TextListID.Text, "'", "''") & "' "
        ExecuteQuery(conn, query)
        query = "delete from transaksipaketdetail where transaksi_id = '" & Replace(TextListID.Text, "'", "''") & "' "
        ExecuteQuery(conn, query)
        query = "delete from transaksiresepdetail where transaksi_id = '" & Replace(TextListID.Text, "'", "''") & "' "
        ExecuteQuery(conn, query)
        query = "delete from pembayaran where transaksi_id = '" & Replace(TextListID.Text, "'", "''") & "' "
        ExecuteQuery(conn, query)

        ' Refreshes the current order and reloads the joinable bills: those on another table, not
        ' finished, and with nothing paid.
        Fill_OrderDetail(TextIDC.Text)
        query = "select transaksi_id, transaksi.Name, Nomor 'Table' from transaksi " & _
                "left join meja on transaksi.meja_id = meja.meja_id " & _
                "where nomor <> '" & Replace(LabelMejaC.Text, "'", "''") & "' and statusselesai = 0 and jumlahbayar = 0 " & _
                "order by transaksi_id "
        Enable_Grid(query)
    End Sub

    ''' <summary>
    ''' Clears the input highlight. The notes handler then sets its own box to lavender.
    ''' </summary>
    Private Sub Display_Default_Bayar()
        TextTotalBayar.BackColor = Color.White
        TextNotesBayar.BackColor = Color.White
    End Sub
    Private Sub TextTotalBayar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TextTotalBayar.Click
        Display_Default_Bayar()
    End Sub
    Private Sub TextNotesBayar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TextNotesBayar.Click
        Display_Default_Bayar()
        TextNotesBayar.BackColor = Color.Lavender
    End Sub

    Private Sub DataGridPembayaran_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridPembayaran.Click
        Dim cm As CurrencyManager

        cm = BindingContext(DataGridPembayaran.DataSource, DataGridPembayaran.DataMember)
        ' With no payment rows nothing is stored. Otherwise the payment ID in column 0 and the row
        ' number are saved for the void button.
        If cm.Count = 0 Then Exit Sub
        TextPembayaranID.Text = DataGridPembayaran.Item(DataGridPembayaran.CurrentCell.RowNumber, 0)
        TextPosPembayaran.Text = DataGridPembayaran.CurrentCell.RowNumber
    End Sub
    Private Sub DataGridPembayaran_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridPembayaran.MouseUp
        Dim myHitTest As DataGrid.HitTestInfo
        Dim pt As New Point(e.X, e.Y)

        myHitTest = DataGridPembayaran.HitTest(pt)

        If myHitTest.Type = DataGrid.HitTestType.Cell Then
            DataGridPembayaran.CurrentCell = New DataGridCell(myHitTest.Row, myHitTest.Column)
            DataGridPembayaran.Select(myHitTest.Row)
            DataGridPembayaran_Click(sender, e)
        End If
    End Sub
    Private Sub DataGridPembayaran_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridPembayaran.MouseWheel
        ' Focusing the grid lets the wheel scroll it.
        DataGridPembayaran.Select()
    End Sub

    Private Sub ButtonVoidPembayaran_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonVoidPembayaran.Click
        Dim cm As CurrencyManager
        Dim view As DataView
        Dim row As DataRow
        ' Needs a payment selected through DataGridPembayaran_Click.
        If TextPembayaranID.Text = "" Then
            WarningMsgBox("Please choose payment type")
            Exit Sub
        End If
        cm = BindingContext(DataGridPembayaran.DataSource, DataGridPembayaran.DataMember)
        view = cm.List
        ' Subtracts the amount in column 2 of the stored row from the paid sum. For example, paid
        ' 100,000 minus a 40,000 payment gives 60,000, and against a grand total of 90,000 the
        ' change becomes -30,000.
        TextBayarC.Text = Angka(IA(TextBayarC.Text) - IA(view.Item(CInt(TextPosPembayaran.Text)).Row().Item(2).ToString))
        TextKembaliC.Text = Angka(IA(TextBayarC.Text) - IA(TextGrandTotalC.Text))

        ' The database row is deleted first, then the bound row at the saved position is removed,
        ' so that position must still point at the same row.
        query = "delete from pembayaran where pembayaran_id = '" & Replace(TextPembayaranID.Text, "'", "''") & "' "
        ExecuteQuery(conn, query)
        cm.RemoveAt(CInt(TextPosPembayaran.Text))
        ' Clearing these boxes makes a second void without a new selection show the warning.
        TextPembayaranID.Text = ""
        TextPosPembayaran.Text = ""
    End Sub
    Private Sub ButtonAddBayar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonAddBayar.Click
        Call_AddBayar()
    End Sub
    Private Sub Call_AddBayar()
        Dim cm As CurrencyManager
        Dim dt As DataTable
        Dim row As DataRow, rowc As DataRow
        Dim view As DataView
        Dim detailID, nomor, InTime As String
        Dim i As Integer

        ' When both the amount and the grand total are zero, the bill goes straight to printing. A
        ' zero amount while money is still owed shows a warning. A zero amount with change at or
        ' above zero and a nonzero total continues and records a zero payment.
        If IA(TextTotalBayar.Text) = 0 And IA(TextGrandTotalC.Text) = 0 Then
            Call_PrintC()
            Exit Sub
        ElseIf IA(TextTotalBayar.Text) = 0 And IA(TextKembaliC.Text) < 0 Then
            WarningMsgBox("Please input the amount")
            Exit Sub
        End If
        cm = BindingContext(DataGridOrder.DataSource, DataGridOrder.DataMember)
        view = cm.List
        ' A row with Status "PAID" blocks the payment, and that row is selected to show the user.
        For i = 0 To cm.Count - 1
            row = view.Item(i).Row
            If row.Item("Status") = "PAID" Then
                WarningMsgBox("There is a paid item")
                DataGridOrder.Select(i)
                Exit Sub
            End If
        Next

        ' A new payment number for today is generated with prefix "P".
        nomor = Generate_Nomor(conn, Now.Date, "Pembayaran", "P")

        InTime = Now.Year & "-" & Now.Month & "-" & Now.Day
        detailID = Now.Hour & ":" & Now.Minute & ":" & Now.Second

        ' Values are positional and must match the column order of pembayaran. The bill ID comes
        ' from TextIDC and the cashier from userLevel.PegawaiID.
        query = "INSERT INTO pembayaran VALUES (" & _
                "'" & nomor & "','" & InTime & " " & detailID & "','" & Replace(TextIDC.Text, "'", "''") & "'," & IA(TextBayar.Text) & _
                ",'" & Replace(ComboBayar.Text, "'", "''") & "','','','','','" & IP(TextNotesBayar.Text) & "'," & _
                IA(TextTotalBayar.Text) & ",0,'" & userLevel.PegawaiID & "','')"
        ExecuteQuery(conn, query)

        ' The mirror row lets the grid show the payment without a reload. Column 2 holds the
        ' formatted amount that the void button reads back.
        rowc = tCustPembayaran.NewRow

        rowc(0) = nomor
        rowc(1) = ComboBayar.Text
        rowc(2) = Angka(IA(TextTotalBayar.Text))
        tCustPembayaran.Rows.Add(rowc)

        ' Example: with a grand total of 150,000, paying 100,000 and then 60,000 gives paid
        ' 160,000 and change 10,000, which triggers printing below.
        TextBayarC.Text = IA(TextBayarC.Text) + IA(TextTotalBayar.Text)
        TextKembaliC.Text = Angka(IA(TextBayarC.Text) - IA(TextGrandTotalC.Text))

        TextTotalBayar.Text = ""
        TextNotesBayar.Text = ""

        cm = BindingContext(DataGridPembayaran.DataSource, DataGridPembayaran.DataMember)
        DataGridPembayaran.ScrollToRow(cm.Position)

        ' Printing starts automatically once a nonzero paid sum covers the grand total.
        If IA(TextBayarC.Text) >= IA(TextGrandTotalC.Text) And IA(TextBayarC.Text) <> 0 Then
            Call_PrintC()
        End If
    End Sub

    Private Sub ButtonBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonBack.Click
        Dim rs As New ADODB.Recordset
        ' Cancels the cashier state through ButtonBatal_Click before the menu panel is shown again
        ' and Timer1 restarts.
        ButtonBatal_Click(sender, e)
        Set_InitialKategoriFood()

        PanelLevel.Visible = False
        PanelMenu.Visible = True
        PanelKasir.Visible = False
        PanelNumpad.Visible = False
        PanelDigit.Visible = False
        PanelKey.Visible = False

        Timer1.Enabled = True

        LabelJumlahPilih.Text = "1"
        LabelMeja.Text = LabelMejaC.Text
        TextID.Text = ""

        ' Reloads the current bill's header. If the bill is not found, the labels are cleared.
        query = "select IDHari, Name, TanggalIn tgl from transaksi left join meja on transaksi.meja_id = meja.meja_id " & _
                "where transaksi_id = '" & Replace(TextIDC.Text, "'", "''") & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF <> True Then
            LabelStart.Text = Format(rs.Fields("tgl").Value, "HH:mm:ss")
            TextStart.Text = rs.Fields("tgl").Value
            LabelNama.Text = rs.Fields("name").Value
            LabelIDHariMeja.Text = rs.Fields("IDHari").Value
        Else
            LabelStart.Text = ""
            TextStart.Text = ""
            LabelNama.Text = ""
            LabelIDHariMeja.Text = ""
        End If

        ' Reloads the current bill's lines into the menu view.
        Fill_TransaksiDetail(TextIDC.Text)
    End Sub

    Private Sub ButtonPrintC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrintC.Click
        Dim rs As New ADODB.Recordset
        ' A partial payment blocks printing. A zero paid sum or a fully covered total allows it.
        If IA(TextBayarC.Text) < IA(TextGrandTotalC.Text) And IA(TextBayarC.Text) <> 0 Then
            WarningMsgBox("Please input more payment")
            Exit Sub
        End If
        Call_PrintC()
    End Sub
#End Region

End Class
