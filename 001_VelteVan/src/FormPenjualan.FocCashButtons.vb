Imports System.Data.SqlClient
Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Records payments on the order screen and drives the cash-amount buttons and a list grid.
    ''' Payment_FOC looks for an existing payment for the current transaction and split. If one
    ''' exists, it stores the remaining balance as a new payment, both in the database and in
    ''' tCustPembayaran, and prints once the bill is paid. If none exists, it sets statusfoc on
    ''' every detail line, zeroes the transaction total and prints. Display_Cash passes each active
    ''' denomination and its position to Create_Cash, and the cash button handlers pass the same
    ''' position to Set_CashAktif, which highlights that button and copies its amount into
    ''' TextTotalBayar.
    ''' </summary>
    Private Sub Payment_FOC(ByVal Keterangan As String)
        Dim recordset As New ADODB.Recordset
        Dim Nomor As String
		Nomor = Generate_Nomor(conn, Now.Date, "Pembayaran", "P")
		Dim Tanggal As String, Jam As String
		' Month, day and time parts are joined without zero padding, so a single-digit day or
		' minute stays one digit in the stored timestamp text.
		Tanggal = Now.Year & "-" & Now.Month & "-" & Now.Day
		Jam = Now.Hour & ":" & Now.Minute & ":" & Now.Second
		' The result picks the branch below: a row for this transaction and split number means an
		' earlier payment already exists.
		query = "select pembayaran_id FROM Pembayaran WHERE Transaksi_ID = '" & Replace(TextIDC.Text, "'", "''") & "' and nosplit = '" & Replace(TextBayar.Text, "'", "''") & "' "
		SQLCommand(conn, recordset, query)
		If Not recordset.EOF Then
			recordset.Close()
			' The stored amount is the outstanding balance, grand total minus amount paid. With a
			' total of 150000 and 100000 paid, 50000 is stored.
			query = "INSERT INTO pembayaran VALUES ('" & Nomor & "','" & Tanggal & " " & Jam & "','" & Replace(TextIDC.Text, "'", "''") & "'," & IA(TextBayar.Text) & ",'" & Replace(ComboBayar.Text, "'", "''") & "','','','','" & Replace(Keterangan, "'", "''") & "','" & IP(TextNotesBayar.Text) & "'," & IA(TextGrandTotalC.Text) - IA(TextBayarC.Text) & ",0,'" & userLevel.PegawaiID & "','')"
            ExecuteQuery(conn, query)

            Dim row As DataRow

            row = tCustPembayaran.NewRow
            row(0) = Nomor
            row(1) = ComboBayar.Text
            row(2) = Angka(IA(TextGrandTotalC.Text) - IA(TextBayarC.Text))
            tCustPembayaran.Rows.Add(row)

            ' Adding the balance makes the paid amount equal the grand total. With 100000 paid on
            ' 150000, this gives 150000, so the change shown next is 0.
            TextBayarC.Text = IA(TextBayarC.Text) + (IA(TextGrandTotalC.Text) - IA(TextBayarC.Text))
            TextKembaliC.Text = Angka(IA(TextBayarC.Text) - IA(TextGrandTotalC.Text))
            TextTotalBayar.Text = ""
            TextNotesBayar.Text = ""

            Dim oCM As CurrencyManager

            ' The grid's current position is read from the binding context of its own data source
            ' and member, so it follows whatever table is bound there.
            oCM = CType(Me.BindingContext(DataGridPembayaran.DataSource, DataGridPembayaran.DataMember), CurrencyManager)
            DataGridPembayaran.ScrollToRow(oCM.Position)
            ' Since the paid amount now equals the total, this prints whenever the total is not
            ' zero.
            If IA(TextBayarC.Text) >= IA(TextGrandTotalC.Text) And IA(TextBayarC.Text) <> 0 Then
                Call_PrintC()
            End If
        Else
			recordset.Close()
			' With no earlier payment, the regular and package detail lines are both flagged and
			' the total is set to 0 before the payment row is written.
			query = "update transaksidetail set statusfoc = 1 where transaksi_id = '" & IP(TextIDC.Text) & "' "
			ExecuteQuery(conn, query)

			query = "update transaksipaketdetail set statusfoc = 1 where transaksi_id = '" & IP(TextIDC.Text) & "' "
			ExecuteQuery(conn, query)

			query = "update transaksi set total = 0 where transaksi_id = '" & IP(TextIDC.Text) & "' "
			ExecuteQuery(conn, query)

			' Both amount columns are 0 here, unlike the balance written in the other branch.
			query = "INSERT INTO pembayaran VALUES ('" & Nomor & "','" & Tanggal & " " & Jam & "','" & Replace(TextIDC.Text, "'", "''") & "'," & IA(TextBayar.Text) & ",'" & Replace(ComboBayar.Text, "'", "''") & "','','','','" & Replace(Keterangan, "'", "''") & "','" & IP(TextNotesBayar.Text) & "',0,0,'" & userLevel.PegawaiID & "','')"
			ExecuteQuery(conn, query)
			Call_PrintC()
		End If
    End Sub
    Private Sub TextPayPilih_TextChanged( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles TextPayPilih.TextChanged
        ' The chosen payment text ends up in ComboBayar, which Payment_FOC writes as the payment
        ' type.
        ComboBayar.Text = TextPayPilih.Text
    End Sub
    Private Sub Display_Cash()
        ' All ten are hidden first, so when fewer than ten denominations are active the unused
        ' buttons do not keep old amounts.
        ButtonCash1.Visible = False
        ButtonCash2.Visible = False
        ButtonCash3.Visible = False
        ButtonCash4.Visible = False
        ButtonCash5.Visible = False
        ButtonCash6.Visible = False
        ButtonCash7.Visible = False
        ButtonCash8.Visible = False
        ButtonCash9.Visible = False
        ButtonCash10.Visible = False

        Dim recordset1 As New ADODB.Recordset
        Dim Counter As Integer
        Counter = 0
        ' DISTINCT runs after the window function, and DENSE_RANK gives equal values the same
        ' rank, so duplicates collapse. The ten smallest distinct active values come back in
        ' ascending order.
        query = "select * from (select distinct value, dense_rank() over (order by value) rownumber from cashdenomination where status = 1) t where t.rownumber between 1 AND 10 "

        SQLCommand(conn, recordset1, query)
        Do While Not recordset1.EOF
            Create_Cash(recordset1, Counter)
            Counter = Counter + 1
            recordset1.Move(1)
        Loop
        recordset1.Close()
    End Sub
    ''' <summary>
    ''' The counter is the row's position, 0 to 9, and picks the button. Any other value is ignored.
    ''' </summary>
    Private Sub Create_Cash(ByVal rs As ADODB.Recordset, ByVal counter As Integer)
        Dim recordset As New ADODB.Recordset

        If counter = 0 Then
            ButtonCash1.Visible = True
            ButtonCash1.Text = Angka(IA(rs.Fields("value").Value))
        ElseIf counter = 1 Then
            ButtonCash2.Visible = True
            ButtonCash2.Text = Angka(IA(rs.Fields("value").Value))
        ElseIf counter = 2 Then
            ButtonCash3.Visible = True
            ButtonCash3.Text = Angka(IA(rs.Fields("value").Value))
        ElseIf counter = 3 Then
            ButtonCash4.Visible = True
            ButtonCash4.Text = Angka(IA(rs.Fields("value").Value))
        ElseIf counter = 4 Then
            ButtonCash5.Visible = True
            ButtonCash5.Text = Angka(IA(rs.Fields("value").Value))
        ElseIf counter = 5 Then
            ButtonCash6.Visible = True
            ButtonCash6.Text = Angka(IA(rs.Fields("value").Value))
        ElseIf counter = 6 Then
            ButtonCash7.Visible = True
            ButtonCash7.Text = Angka(IA(rs.Fields("value").Value))
        ElseIf counter = 7 Then
            ButtonCash8.Visible = True
            ButtonCash8.Text = Angka(IA(rs.Fields("value").Value))
        ElseIf counter = 8 Then
            ButtonCash9.Visible = True
            ButtonCash9.Text = Angka(IA(rs.Fields("value").Value))
        ElseIf counter = 9 Then
            ButtonCash10.Visible = True
            ButtonCash10.Text = Angka(IA(rs.Fields("value").Value))
        End If
    End Sub
    ''' <summary>
    ''' Each handler passes its button's zero-based position, matching the counter Create_Cash used
    ''' to fill it.
    ''' </summary>
    Private Sub ButtonCash1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCash1.Click
        Set_CashAktif(0)
    End Sub
    Private Sub ButtonCash2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCash2.Click
        Set_CashAktif(1)
    End Sub
    Private Sub ButtonCash3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCash3.Click
        Set_CashAktif(2)
    End Sub
    Private Sub ButtonCash4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCash4.Click
        Set_CashAktif(3)
    End Sub
    Private Sub ButtonCash5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCash5.Click
        Set_CashAktif(4)
    End Sub
    Private Sub ButtonCash6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCash6.Click
        Set_CashAktif(5)
    End Sub
    Private Sub ButtonCash7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCash7.Click
        Set_CashAktif(6)
    End Sub
    Private Sub ButtonCash8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCash8.Click
        Set_CashAktif(7)
    End Sub
    Private Sub ButtonCash9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCash9.Click
        Set_CashAktif(8)
    End Sub
    Private Sub ButtonCash10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCash10.Click
        Set_CashAktif(9)
    End Sub
    ''' <summary>
    ''' The amount is cleared so a numpad entry starts from empty, not from a previously picked cash
    ''' value.
    ''' </summary>
    Private Sub ButtonOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOther.Click
        PanelNumpad.Visible = True
        PanelNumpad.BringToFront()
        TextTotalBayar.Text = ""
    End Sub
    ''' <summary>
    ''' Every button is reset to Popup first, so afterwards only the chosen one is Flat. An
    ''' out-of-range counter leaves all reset and the amount unchanged.
    ''' </summary>
    Private Sub Set_CashAktif(ByVal counter As Integer)
        ButtonCash1.FlatStyle = FlatStyle.Popup
        ButtonCash2.FlatStyle = FlatStyle.Popup
        ButtonCash3.FlatStyle = FlatStyle.Popup
        ButtonCash4.FlatStyle = FlatStyle.Popup
        ButtonCash5.FlatStyle = FlatStyle.Popup
        ButtonCash6.FlatStyle = FlatStyle.Popup
        ButtonCash7.FlatStyle = FlatStyle.Popup
        ButtonCash8.FlatStyle = FlatStyle.Popup
        ButtonCash9.FlatStyle = FlatStyle.Popup
        ButtonCash10.FlatStyle = FlatStyle.Popup
        If counter = 0 Then
            ButtonCash1.FlatStyle = FlatStyle.Flat
            TextTotalBayar.Text = ButtonCash1.Text
        ElseIf counter = 1 Then
            ButtonCash2.FlatStyle = FlatStyle.Flat
            TextTotalBayar.Text = ButtonCash2.Text
        ElseIf counter = 2 Then
            ButtonCash3.FlatStyle = FlatStyle.Flat
            TextTotalBayar.Text = ButtonCash3.Text
        ElseIf counter = 3 Then
            ButtonCash4.FlatStyle = FlatStyle.Flat
            TextTotalBayar.Text = ButtonCash4.Text
        ElseIf counter = 4 Then
            ButtonCash5.FlatStyle = FlatStyle.Flat
            TextTotalBayar.Text = ButtonCash5.Text
        ElseIf counter = 5 Then
            ButtonCash6.FlatStyle = FlatStyle.Flat
            TextTotalBayar.Text = ButtonCash6.Text
        ElseIf counter = 6 Then
            ButtonCash7.FlatStyle = FlatStyle.Flat
            TextTotalBayar.Text = ButtonCash7.Text
        ElseIf counter = 7 Then
            ButtonCash8.FlatStyle = FlatStyle.Flat
            TextTotalBayar.Text = ButtonCash8.Text
        ElseIf counter = 8 Then
            ButtonCash9.FlatStyle = FlatStyle.Flat
            TextTotalBayar.Text = ButtonCash9.Text
        ElseIf counter = 9 Then
            ButtonCash10.FlatStyle = FlatStyle.Flat
            TextTotalBayar.Text = ButtonCash10.Text
        End If
    End Sub
	''' <summary>
	''' Refills DataGridList from any query through myConn into the Table_PO table of ds, and clears
	''' TextListID. The query must return at least three columns, because the first three column
	''' styles are indexed below.
	''' </summary>
	Sub Enable_Grid(ByVal query As String)
		TextListID.Text = ""
		ds.Clear()
		' Old styles are removed before a new one with the same MappingName is added, since a
		' repeated call would otherwise fail on the duplicate.
		DataGridList.TableStyles.Clear()
		' A new adapter is made for each call, so the query text can differ each time.
		adap = New SqlDataAdapter(query, myConn)
		adap.Fill(ds, "Table_PO")
		DataGridList.DataSource = ds
		DataGridList.DataMember = "Table_PO"
		dgts = New DataGridTableStyle
		dgts.MappingName = "Table_PO"
		DataGridList.TableStyles.Add(dgts)
		Set_Color_Grid(dgts)
		' Width 0 keeps the first column bound but hidden.
		dgts.GridColumnStyles(0).Width = 0
		dgts.GridColumnStyles(1).Width = 120
		dgts.GridColumnStyles(2).Width = 60
	End Sub

End Class
