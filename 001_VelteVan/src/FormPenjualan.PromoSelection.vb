' Handles mouse input on the order grid, closing the payment panel, and choosing a discount promo
' for the current transaction. Choosing a promo first clears the transaction's note. Choosing "X"
' then removes every discount. Any other choice looks up a program active today by that name, and
' programs flagged for authorization open the notes and key panels instead of applying at once.
Imports ADODB
Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    Private Sub DataGridOrder_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridOrder.MouseDown
        'A mouse-down on a cell also selects its row
        Dim cm As CurrencyManager
        Dim p As Point = New Point(e.X, e.Y)
        Dim hti As DataGrid.HitTestInfo = Me.DataGridOrder.HitTest(p)

        If hti.Type = DataGrid.HitTestType.Cell Then
            Me.DataGridOrder.CurrentCell = New DataGridCell(hti.Row, hti.Column)
            Me.DataGridOrder.Select(hti.Row)
        End If

        ' The CurrencyManager position is the current row index, and it becomes the drag payload.
        ' The drag starts on every mouse-down, even when the click is outside a cell.
        cm = CType(Me.BindingContext(Me.DataGridOrder.DataSource, Me.DataGridOrder.DataMember), CurrencyManager)
        Me.DataGridOrder.DoDragDrop(cm.Position, DragDropEffects.Copy)
    End Sub
    Private Sub DataGridOrder_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridOrder.MouseWheel
        DataGridOrder.Select()
    End Sub
    Private Sub ButtonCloseC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCloseC.Click
        Call_ButtonCloseC()
    End Sub
    Private Sub Call_ButtonCloseC()
        ' Puts back the level and option panels and hides each input panel before the pending new
        ' transaction is cancelled.
        PanelLevel.Visible = True
        PanelOption.Visible = True
        PanelPilih.Visible = False

        PanelKasir.Visible = False
        PanelNumpad.Visible = False
        PanelKey.Visible = False
        PanelNotes.Visible = False
        PanelPrint.Visible = False

        Call_CancelBaru()
    End Sub
    Private Sub ComboPromo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPromo.Click
        ComboPromo.DroppedDown = True
    End Sub
    Private Sub ComboPromo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPromo.SelectedIndexChanged
        ' Clears any earlier authorization entry so it does not carry over to the newly chosen
        ' promo.
        TextOtorisasi.Text = ""
        Dim RS As Recordset = New Recordset
        Dim RS1 As Recordset = New Recordset
        Dim Rs2 As Recordset = New Recordset
        Dim program_ID As String

        query = "update transaksi set keterangan = '' where transaksi_id = '" & Replace(TextIDC.Text, "'", "''") & "' "
        ExecuteQuery(conn, query)

        ' "X" means no promo: the program id is emptied and discounts are zeroed in both the item
        ' and package detail tables.
        If ComboPromo.Text = "X" Then
            query = "update transaksi set programdiscount_id = '' where transaksi_id = '" & Replace(TextIDC.Text, "'", "''") & "' "
            ExecuteQuery(conn, query)

            query = "update transaksidetail set diskon = 0 where transaksi_id = '" & Replace(TextIDC.Text, "'", "''") & "' "
            ExecuteQuery(conn, query)

            query = "update transaksipaketdetail set diskon = 0 where transaksi_id = '" & Replace(TextIDC.Text, "'", "''") & "' "
            ExecuteQuery(conn, query)
        Else

            program_ID = ""
            ' Matches only programs where tanggalmulai <= today <= tanggalselesai, and only the
            ' first row is read. If nothing matches, no discount is applied.
            query = "select programdiscount_id, statusotorisasi from programdiscount where tanggalmulai <= '" & Format_Date(Now.Date) & "' " & _
                    "and tanggalselesai >= '" & Format_Date(Now.Date) & "' and program = '" & Replace(ComboPromo.Text, "'", "''") & "' "
            SQLCommand(conn, RS, query)
            If RS.EOF = False Then
                program_ID = RS.Fields("programdiscount_id").Value
                ' A statusotorisasi of 1 holds back Set_Discount and shows the notes and key
                ' panels instead.
                If RS.Fields("statusotorisasi").Value = 1 Then
                    StatusOtorisasi = "PROGRAM"
                    PanelNotes.Visible = True
                    PanelKey.Visible = True
                    TextNotes.Text = ""

                Else
                    Set_Discount(program_ID)
                End If
            End If
            RS.Close()

        End If
        ' Runs on both paths, so the grid shows the cleared or newly applied discounts.
        Fill_OrderDetail(TextIDC.Text)

    End Sub


End Class
