' Splits an open transaction's order lines across bill groups 0 to 7 by drag and drop, shows one
' group or all groups, and runs the cashier shift menu with X, Y and Z reports. Each drop handler
' reads an Int32 row index from the drag data and passes it, with the target group number, to
' DoDrag. DoDrag updates transaksidetail and reloads the grid through Fill_OrderDetail. The bill
' buttons write their group number into TextBayar before the same reload. For the Z report,
' ButtonZ fills tCustZ with stock items for counting, then ButtonPrintZ records the count through
' Calculate_StokOpname before Call_Z prints and emails.
Imports ADODB

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every DragEnter handler sets the effect to Copy; if the effect were left at None, WinForms
    ''' would refuse the drop and DragDrop would never be raised.
    ''' </summary>
    Private Sub ButtonUnGrup_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonUnGrup.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ButtonBill1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill1.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ButtonBill2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill2.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ButtonBill3_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill3.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ButtonBill4_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill4.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ButtonBill5_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill5.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ButtonBill6_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill6.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ButtonBill7_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill7.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' The drag data must carry an Int32 row index into the order grid; this button targets group
    ''' 0. If no Int32 is present, GetData returns Nothing and CInt turns that into 0, so the first
    ''' row is used.
    ''' </summary>
    Private Sub ButtonUnGrup_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonUnGrup.DragDrop
        Dim BarisOrder As Integer
        BarisOrder = CInt(e.Data.GetData(GetType(System.Int32)))

        DoDrag(BarisOrder, 0)
    End Sub

    Private Sub ButtonBill1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill1.DragDrop
        Dim BarisOrder As Integer
        BarisOrder = CInt(e.Data.GetData(GetType(System.Int32)))

        DoDrag(BarisOrder, 1)
    End Sub

    Private Sub ButtonBill2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill2.DragDrop
        Dim BarisOrder As Integer
        BarisOrder = CInt(e.Data.GetData(GetType(System.Int32)))
        DoDrag(BarisOrder, 2)
    End Sub

    Private Sub ButtonBill3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill3.DragDrop
        Dim BarisOrder As Integer
        BarisOrder = CInt(e.Data.GetData(GetType(System.Int32)))

        DoDrag(BarisOrder, 3)
    End Sub

    Private Sub ButtonBill4_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill4.DragDrop
        Dim BarisOrder As Integer
        BarisOrder = CInt(e.Data.GetData(GetType(System.Int32)))

        DoDrag(BarisOrder, 4)
    End Sub

    Private Sub ButtonBill5_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill5.DragDrop
        Dim BarisOrder As Integer
        BarisOrder = CInt(e.Data.GetData(GetType(System.Int32)))

        DoDrag(BarisOrder, 5)
    End Sub

    Private Sub ButtonBill6_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill6.DragDrop
        Dim BarisOrder As Integer
        BarisOrder = CInt(e.Data.GetData(GetType(System.Int32)))

        DoDrag(BarisOrder, 6)
    End Sub

    Private Sub ButtonBill7_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBill7.DragDrop
        Dim BarisOrder As Integer
        BarisOrder = CInt(e.Data.GetData(GetType(System.Int32)))

        DoDrag(BarisOrder, 7)
    End Sub

    ''' <summary>
    ''' Baris indexes the currency manager's list, which is the grid's DataView, so the row is
    ''' resolved through that view and not the underlying table. Only rows with an empty Status are
    ''' moved, rows marked PAID are refused with a warning, and any other status does nothing.
    ''' </summary>
    Private Sub DoDrag(ByVal Baris As Integer, ByVal NoSplit As Integer)
        Dim cmOrder As CurrencyManager
        Dim drOrder As DataRow

        Dim dvOrder As DataView
        cmOrder = Me.BindingContext(DataGridOrder.DataSource, DataGridOrder.DataMember)
        dvOrder = cmOrder.List

        Dim rs As New ADODB.Recordset

        drOrder = dvOrder(Baris).Row

        If IP(drOrder("Status")) = "" Then

            ' Reads the target group's detail rows in the current transaction, but only the first
            ' row returned is checked. If that row has statusselesai 1, the whole group counts as
            ' paid, the move is refused and the dragged row is reselected. For example, a drop on
            ' bill 3 is blocked when group 3's first line is settled.
            Me.query = "select statusselesai from transaksidetail where nosplit = " & NoSplit & " and transaksi_id = '" & Replace(Me.TextIDC.Text, "'", "''") & "' "

            Call SQLCommand(conn, rs, query)

            If Not rs.EOF Then
                If rs("statusselesai").Value = 1 Then
                    Call WarningMsgBox("Billing is already paid")
                    DataGridOrder.Select(Baris)
                    Exit Sub
                End If
            End If

            ' Moves one line, matched by its Num value as transaksidetail_id, within the
            ' transaction whose ID is in TextIDC; single quotes are doubled so the text stays
            ' inside the SQL literal.
            query = "update transaksidetail set nosplit = " & NoSplit & " " & _
            "where transaksidetail_id = '" & Replace(drOrder("Num").ToString, "'", "''") & "' " & _
            "and transaksi_id = '" & Replace(Me.TextIDC.Text, "'", "''") & "' "

            conn.Execute(query)
            ' Reloading is needed so the grid shows the new grouping; any row index captured
            ' before this call may point at a different row afterwards.
            Call Fill_OrderDetail(Me.TextIDC.Text)

        ElseIf drOrder("Status") = "PAID" Then
            Call WarningMsgBox("Can not moved paid item")
            DataGridOrder.Select(Baris)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Clears TextBayar so no single group is selected. When StatusSplit is 1, printing and adding
    ''' payment are hidden, so a split transaction can only be printed or paid from one group's
    ''' view.
    ''' </summary>
    Private Sub ButtonAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAll.Click
        TextBayar.Text = ""
        Call Fill_OrderDetail(TextIDC.Text)

        If Me.StatusSplit = 1 Then
            Me.ButtonPrintC.Visible = False
            Me.ButtonAddBayar.Visible = False
        Else
            Me.ButtonPrintC.Visible = True
            Me.ButtonAddBayar.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Every group button follows this pattern: it stores its group number as text in TextBayar,
    ''' reloads the grid, and shows the print and add-payment buttons. Buttons 1 to 7 differ only in
    ''' the number written.
    ''' </summary>
    Private Sub ButtonUnGrup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnGrup.Click
        TextBayar.Text = "0"
        Call Fill_OrderDetail(TextIDC.Text)

        Me.ButtonPrintC.Visible = True
        Me.ButtonAddBayar.Visible = True
    End Sub

    Private Sub ButtonBill1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBill1.Click
        TextBayar.Text = "1"
        Call Fill_OrderDetail(TextIDC.Text)

        Me.ButtonPrintC.Visible = True
        Me.ButtonAddBayar.Visible = True
    End Sub

    Private Sub ButtonBill2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBill2.Click
        TextBayar.Text = "2"
        Call Fill_OrderDetail(TextIDC.Text)

        Me.ButtonPrintC.Visible = True
        Me.ButtonAddBayar.Visible = True
    End Sub

    Private Sub ButtonBill3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBill3.Click
        TextBayar.Text = "3"
        Call Fill_OrderDetail(TextIDC.Text)

        Me.ButtonPrintC.Visible = True
        Me.ButtonAddBayar.Visible = True

    End Sub

    Private Sub ButtonBill4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBill4.Click
        TextBayar.Text = "4"
        Call Fill_OrderDetail(TextIDC.Text)

        Me.ButtonPrintC.Visible = True
        Me.ButtonAddBayar.Visible = True
    End Sub

    Private Sub ButtonBill5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBill5.Click
        TextBayar.Text = "5"
        Call Fill_OrderDetail(TextIDC.Text)

        Me.ButtonPrintC.Visible = True
        Me.ButtonAddBayar.Visible = True
    End Sub

    Private Sub ButtonBill6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBill6.Click
        TextBayar.Text = "6"
        Call Fill_OrderDetail(TextIDC.Text)

        Me.ButtonPrintC.Visible = True
        Me.ButtonAddBayar.Visible = True
    End Sub

    Private Sub ButtonBill7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBill7.Click
        TextBayar.Text = "7"
        Call Fill_OrderDetail(TextIDC.Text)

        Me.ButtonPrintC.Visible = True
        Me.ButtonAddBayar.Visible = True
    End Sub

    ''' <summary>
    ''' The cashier menu opens only when Set_Password returns True. The value of nama at that moment
    ''' is copied into the opening name box, and the level and Z panels are hidden.
    ''' </summary>
    Private Sub ButtonKasirMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKasirMenu.Click

        If Not Set_Password() Then Exit Sub

        TextNamaOpening.Text = nama

        PanelKasirMenu.Visible = True
        PanelLevel.Visible = False
        PanelZ.Visible = False

    End Sub

    ''' <summary>
    ''' Shows the opening panel together with the numpad used to enter amounts.
    ''' </summary>
    Private Sub ButtonOpening_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpening.Click

        PanelOpening.Visible = True
        PanelNumpad.Visible = True
    End Sub

    ''' <summary>
    ''' Prints the X report for today's date as both start and end; nothing is written to the
    ''' database here.
    ''' </summary>
    Private Sub ButtonX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX.Click
        Me.Print_ZReport(Now.Date, Now.Date, "X", "")
    End Sub

    ''' <summary>
    ''' Closes the shift after confirmation. The Y report prints first, then every transaction with
    ''' a non-empty TANGGALOUT and STATUSSELESAI = 1 is flagged as posted, so the report is produced
    ''' before those rows change.
    ''' </summary>
    Private Sub ButtonY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonY.Click
        If Not AskMsgBox("Are you sure you want to close the Cashier Shift?") Then Exit Sub

        Me.Print_ZReport(Now.Date, Now.Date, "Y", "")
        Me.query = "UPDATE TRANSAKSI SET STATUSPOSTING = 1 WHERE ISNULL(TANGGALOUT,'') <> '' AND STATUSSELESAI = 1 "
        ExecuteQuery(conn, query)
    End Sub

    ''' <summary>
    ''' Loads the items whose StatusPosisiStok is 1. With none, the stock-count step is skipped and
    ''' the Z report runs at once; otherwise the count panel opens with one grid row per item.
    ''' </summary>
    Private Sub ButtonZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonZ.Click
        Dim rs As New ADODB.Recordset
        Dim cm As CurrencyManager
        Dim dv As DataView

        Dim dr As DataRow
        Dim pos As Integer

        query = "select nama, jumlah from masterbarang" & _
        " left join barang on masterbarang.masterbarang_id = barang.masterbarang_id " & _
        "where StatusPosisiStok = 1 "

        SQLCommand(conn, rs, query)

        If rs.EOF Then
            Call Call_Z()
            Exit Sub
        End If

        PanelZ.Visible = True
        PanelNumpad.Visible = True

        cm = Me.BindingContext(Me.DataGridZ.DataSource, Me.DataGridZ.DataMember)
        dv = cm.List

        Dim p As Integer

        ' Rows are removed from the last index down to 0 so the remaining indices do not shift
        ' during the loop. Deletion is allowed only for this loop.
        dv.AllowDelete = True
        For p = cm.Count - 1 To 0 Step -1
            cm.RemoveAt(p)
        Next
        dv.AllowDelete = False

        ' Column 0 gets a 1-based row number and column 1 gets the item name. The quantity
        ' selected by the query is not copied, so other columns are left for the cashier to enter.
        pos = 1
        While Not rs.EOF
            dr = tCustZ.NewRow

            dr(0) = pos
            dr(1) = IP(rs.Fields("nama").Value)

            tCustZ.Rows.Add(dr)

            pos = pos + 1

            rs.Move(1)
        End While

        ' Puts focus on column 2 of the first row and sets TextPos to 0 to match that position.
        DataGridZ.Select()
        DataGridZ.CurrentCell = New DataGridCell(0, 2)
        TextPos.Text = "0"
    End Sub

    ''' <summary>
    ''' Keeps TextPos equal to the grid's current row position, so it follows the cell the cashier
    ''' moves to.
    ''' </summary>
    Private Sub DataGridZ_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridZ.CurrentCellChanged
        Dim cm As CurrencyManager
        Dim dv As DataView

        Dim drBarang As DataRow
        Dim pos As Integer

        cm = Me.BindingContext(Me.DataGridZ.DataSource, Me.DataGridZ.DataMember)

        TextPos.Text = cm.Position
    End Sub

    ''' <summary>
    ''' The stock count must be stored before Call_Z, so the stock changes are booked before the Z
    ''' report is printed and sent.
    ''' </summary>
    Private Sub ButtonPrintZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintZ.Click
        Call Calculate_StokOpname()
        Call Call_Z()
    End Sub

    ''' <summary>
    ''' In the first pass, jumlahkosong becomes True when any row has a count other than "-" or
    ''' empty. Only then are today's earlier stock-count records undone: each detail's difference is
    ''' booked back with the opposite sign, and then the records are deleted.
    ''' </summary>
    Private Sub Calculate_StokOpname()

        Dim cm As CurrencyManager
        Dim drBarang As DataRow
        Dim dvBarang As DataView

        cm = Me.BindingContext(Me.DataGridZ.DataSource, Me.DataGridZ.DataMember)
        dvBarang = cm.List

        Dim pos = 0
        Dim jumlahkosong As Boolean
        jumlahkosong = False

        Dim jumlah As String

        While pos < cm.Count
            drBarang = dvBarang(pos).Row
            jumlah = drBarang("Jumlah").ToString

            If IP(jumlah) <> "-" And IP(jumlah) <> "" Then
                jumlahkosong = True
            End If

            pos = pos + 1
        End While

        Dim rs As ADODB.Recordset

        Dim barangCode As String
        Dim barangItem As Barang

        If jumlahkosong Then
            rs = New ADODB.Recordset

            Dim StokOpnameID As String
            StokOpnameID = ""

            Me.query = "select sd.barang_id, beda as jumlah, sd.stokopname_id, tanggal from stokopnamedetail sd " & _
            "left join stokopname s on sd.stokopname_id = s.stokopname_id where CONVERT(VARCHAR(10),tanggal, 20) = '" & Format_Date(Now.Date) & "' "

            Call SQLCommand(conn, rs, query)

            While Not rs.EOF
                barangItem = New Barang(conn, rs("barang_id").Value)

                StokOpnameID = rs("stokopname_id").Value
                ' hapus yang sudah diinput itu, beda akan dihitung lagi nanti
                barangItem.AddPenjualan(-1 * IA(rs("jumlah").Value), rs("tanggal").Value)

                rs.Move(1)
            End While

            ' Both deletes use the stokopname_id of the last row read in the loop above.
            query = "delete from stokopname where stokopname_id = '" & StokOpnameID & "' "
            conn.Execute(query)

            query = "delete from stokopnamedetail where stokopname_id = '" & StokOpnameID & "' "
            conn.Execute(query)


        End If


        ' A new number is generated even when no row has a count; the header row that uses it is
        ' inserted only when adadata is True.
        Dim newNomor As String = Generate_Nomor(conn, Now.Date, "StokOpname", "S")

        pos = 0
        Dim adadata As Boolean
        adadata = False
        While pos < cm.Count
            drBarang = dvBarang(pos).Row
            barangCode = IP(drBarang("Item").ToString)
            jumlah = drBarang("Jumlah").ToString

            ' For each counted row, the item is loaded by the code in the Item column and its
            ' stored quantity is compared with the count. Example: stored 10 and counted 7 records
            ' a difference of 3 and books AddPenjualan(3) for today. When the two are equal, a
            ' difference of 0 is recorded and nothing is booked.
            If IP(jumlah) <> "-" And IP(jumlah) <> "" Then
                adadata = True
                barangItem = New Barang(barangCode, conn, False)

                If barangItem.Jumlah <> jumlah Then
                    ' Values go in the order item ID, counted amount, difference, number. Str
                    ' always writes a period as the decimal separator, whatever the system
                    ' culture.
                    query = "INSERT INTO StokOpnameDetail (" & AN(conn, "StokOpnameDetail") & ") VALUES ('" & barangItem.Barang_ID & "'," & Str(CDbl(jumlah)) & "," & Str(CDbl(barangItem.Jumlah - jumlah)) & ",'" & newNomor & "')"
                    conn.Execute(query)

                    barangItem.AddPenjualan(barangItem.Jumlah - jumlah, Now.Date)
                Else
                    query = "INSERT INTO StokOpnameDetail (" & AN(conn, "StokOpnameDetail") & ") VALUES ('" & barangItem.Barang_ID & "'," & Str(CDbl(jumlah)) & "," & 0 & ",'" & newNomor & "')"
                    conn.Execute(query)
                End If

            End If

            pos = pos + 1
        End While

        ' The header is written last, with a timestamp built from separate parts that are not zero
        ' padded, so a single-digit month, hour, minute or second appears with one digit.
        If adadata Then

            Dim TanggalStok As String
            Dim WaktuStok As String

            TanggalStok = Now.Year & "-" & Now.Month & "-" & Now.Day
            WaktuStok = Now.Hour & ":" & Now.Minute & ":" & Now.Second

            query = "INSERT INTO StokOpname VALUES ('" & newNomor & "','" & TanggalStok & " " & WaktuStok & "','')"
            conn.Execute(query)
        End If

    End Sub

    ''' <summary>
    ''' Prints the Z report for today and then sends email, in that order.
    ''' </summary>
    Private Sub Call_Z()

        Me.Print_ZReport(Now.Date, Now.Date, "Z", "")
        Call SendEmail()
    End Sub

    ''' <summary>
    ''' Leaving the cashier menu brings back the level and option panels and hides the selection
    ''' panel and the numpad.
    ''' </summary>
    Private Sub ButtonCloseKasirMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCloseKasirMenu.Click
        PanelKasirMenu.Visible = False

        PanelLevel.Visible = True
        PanelOption.Visible = True
        PanelPilih.Visible = False

        PanelNumpad.Visible = False

    End Sub
End Class
