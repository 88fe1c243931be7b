' Records the change owed on a sale as a negative payment row, then prints the receipt and bill.
' Earlier negative rows for the transaction, narrowed by split number when TextBayar is filled,
' are deleted first, so repeating the print leaves one change row.
Imports ADODB
Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

#End Region

    Private Sub Call_PrintC()
        Dim rs As New ADODB.Recordset
        query = "DELETE FROM Pembayaran WHERE JumlahBayar < 0 AND Transaksi_ID = '" & Replace(TextIDC.Text, "'", "''") & "' "
        If Not TextBayar.Text = "" Then
            query = query & "and nosplit = '" & Replace(TextBayar.Text, "'", "''") & "' "
        End If
        ExecuteQuery(conn, query)
        ' When the change is zero or less, only the deletion takes effect.
        If IA(TextKembaliC.Text) > 0 Then
            Dim newID As String = Generate_Nomor(conn, Date.Now.Date, "Pembayaran", "P")
            Dim tgl As String = Date.Now.Year & "-" & Date.Now.Month & "-" & Date.Now.Day
            Dim jam As String = Date.Now.Hour & ":" & Date.Now.Minute & ":" & Date.Now.Second
            query = "select pembayaran_id FROM Pembayaran WHERE Transaksi_ID = '" & Replace(TextIDC.Text, "'", "''") & "' "
            If Not TextBayar.Text = "" Then
                query = query & "and nosplit = '" & Replace(TextBayar.Text, "'", "''") & "' "
            End If
            query = query & "and TipePembayaran = 'CASH' "
            SQLCommand(conn, rs, query)
            ' If a CASH payment already exists, the change row is typed CASH; otherwise it takes
            ' the chosen payment type and the on-screen totals are adjusted.
            If Not rs.EOF Then
                query = "INSERT INTO pembayaran VALUES ('" & newID & "','" & tgl & " " & jam & "','" & Replace(TextIDC.Text, "'", "''") & "'," & IA(TextBayar.Text) & ",'" & "CASH" & "','','','','',''," & -1 * IA(TextKembaliC.Text) & ",0,'" & Replace(userLevel.PegawaiID, "'", "''") & "','')"
                ExecuteQuery(conn, query)
            Else
                query = "INSERT INTO pembayaran VALUES ('" & newID & "','" & tgl & " " & jam & "','" & Replace(TextIDC.Text, "'", "''") & "'," & IA(TextBayar.Text) & ",'" & Replace(ComboBayar.Text, "'", "''") & "','','','','',''," & -1 * IA(TextKembaliC.Text) & ",0,'" & Replace(userLevel.PegawaiID, "'", "''") & "','')"
                ExecuteQuery(conn, query)
                ' Paid drops by the change and the change is recomputed; paid 100, total 80,
                ' change 20 gives paid 80, change 0.
                TextBayarC.Text += (-1 * IA(TextKembaliC.Text))
                TextKembaliC.Text = Angka(IA(TextBayarC.Text) - IA(TextGrandTotalC.Text))
            End If
            rs.Close()
        End If
        ' Printing runs whether or not a change row was written.
        PrintBon(TextIDC.Text, True)
        PrintBill(TextIDC.Text, TextBayar.Text)
    End Sub
End Class
