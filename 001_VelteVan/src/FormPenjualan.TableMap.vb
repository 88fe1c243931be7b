' Draws the tables of a floor level onto PanelMeja and handles what happens when one is tapped.
' Create_MejaAktif and Create_MejaTidakAktif place each table as a button at the X, Y, width and
' height stored in its meja row. Occupied tables also get a black info strip above them that shows
' data from the open transaction. Tapping an occupied table loads its order, or opens the cashier
' panel, depending on userLevel; tapping the strip shows the transaction's details, and tapping a
' free table prepares a new order with the next daily ID. Every table click handler first requires
' Set_Password to return True. Fill_TransaksiDetail loads order lines into tCust, the table behind
' DataGridTransaksi, and then runs Calculate_Netto.
Imports System.Data.SqlClient
Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' rs supplies the table's meja row (position, size, number) and rs1 its open transaction
    ''' (name, karyawan_id, TanggalIn). The button and the info strip are separate children of
    ''' PanelMeja. The strip is 48 pixels tall, as wide as the button, and ends at the button's top
    ''' edge; for Y = 100 it covers Y 52 to 100. With Y below 48 part of the strip lies above the
    ''' panel.
    ''' </summary>
    Private Sub Create_MejaAktif(ByVal rs As ADODB.Recordset, ByVal rs1 As ADODB.Recordset)
        Dim rs2 As New ADODB.Recordset
        Dim bPanel As Panel
        Dim b As New Button
        PanelMeja.Controls.Add(b)
        b.SetBounds(rs.Fields("X").Value, rs.Fields("Y").Value, rs.Fields("width").Value, rs.Fields("height").Value)
        b.BackColor = Color.SteelBlue
        b.FlatStyle = FlatStyle.Flat
        b.Font = New Font("Tahoma", 14.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        b.ForeColor = Color.White
        b.Text = rs.Fields("Nomor").Value
        AddHandler b.Click, AddressOf Aktif_Click

        bPanel = New Panel
        Dim l2 As New Label
        Dim l1 As New Label
        Dim l As New Label
        PanelMeja.Controls.Add(bPanel)
        bPanel.SetBounds(rs.Fields("X").Value, rs.Fields("Y").Value - 48, rs.Fields("width").Value, 48)
        bPanel.BackColor = Color.Black
        ' The strip's Name holds the table number, which InfoAktif_Click reads back to find the
        ' open transaction. That Name is the strip's only link to its table.
        bPanel.Name = rs.Fields("Nomor").Value
        bPanel.Controls.Add(l2)
        bPanel.Controls.Add(l1)
        bPanel.Controls.Add(l)
        AddHandler bPanel.Click, AddressOf InfoAktif_Click
        l2.AutoSize = True
        l2.Font = New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        l2.ForeColor = Color.White
        l2.Location = New Point(8, 0)
        l2.Text = IP(rs1.Fields("name").Value)
        l1.AutoSize = True
        l1.Font = New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        l1.ForeColor = Color.White
        l1.Location = New Point(8, 16)
        ' The staff name needs its own lookup, and l1 stays blank when no karyawan row matches.
        ' Appending "" turns a database Null into an empty string before Replace runs.
        query = "select nama from karyawan where karyawan_id = '" & Replace(rs1.Fields("karyawan_id").Value & "", "'", "''") & "' "
        SQLCommand(conn, rs2, query)
        If Not rs2.EOF Then
            l1.Text = IP(rs2.Fields(0).Value)
        End If
        l.AutoSize = True
        l.Font = New Font("Tahoma", 9, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
        l.ForeColor = Color.White
        l.Location = New Point(8, 32)
        ' Only the time of day is shown, e.g. 14:05:09; the date part of TanggalIn is dropped.
        l.Text = Format(rs1.Fields("TanggalIn").Value, "HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Free tables show the table number and the seat count on two lines, e.g. "A3", a line break,
    ''' then "4 Person". TidakAktif_Click cuts the text at the first line break to recover the table
    ''' number, so that line break must follow the number directly.
    ''' </summary>
    Private Sub Create_MejaTidakAktif(ByVal rs As ADODB.Recordset)
        Dim rs2 As New ADODB.Recordset

        Dim b As New Button
        PanelMeja.Controls.Add(b)
        b.SetBounds(rs.Fields("X").Value, rs.Fields("Y").Value, rs.Fields("width").Value, rs.Fields("height").Value)
        b.BackColor = Color.FromArgb(60, 60, 60)
        b.FlatStyle = FlatStyle.Flat
        b.Font = New Font("Tahoma", 9.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        b.ForeColor = Color.FromArgb(250, 186, 0)
        b.Text = rs.Fields("Nomor").Value & vbCrLf & rs.Fields("Kursi").Value & " Person"
        AddHandler b.Click, AddressOf TidakAktif_Click
    End Sub

    ''' <summary>
    ''' End stops the whole application process, not only this form.
    ''' </summary>
    Private Sub ButtonCloseLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCloseLevel.Click
        End
    End Sub

    Private Sub ButtonLevelPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLevelPrev.Click
        Dim rs As New ADODB.Recordset

        ' Steps to the nearest level below the one in TextLevel, with the order set by how SQL
        ' Server compares the level column. With levels 1, 2 and 3, moving down from 1 finds
        ' nothing lower, so the else branch wraps around to 3.
        query = "select top 1 level from meja where level < '" & Replace(IP(TextLevel.Text), "'", "''") & "' " & _
                "order by level desc "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            TextLevel.Text = rs.Fields("level").Value
            Display_MejaLevel(TextLevel.Text)
        Else
            ' Wraps around to the highest level when none is lower.
            query = "select top 1 level from meja order by level desc "
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                TextLevel.Text = rs.Fields("level").Value
                Display_MejaLevel(TextLevel.Text)
            End If
        End If
    End Sub

    Private Sub ButtonLevelNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLevelNext.Click
        Dim rs As New ADODB.Recordset

        ' Mirror of ButtonLevelPrev_Click: with levels 1, 2 and 3, moving up from 3 finds nothing
        ' higher and wraps around to 1.
        query = "select top 1 level from meja where level > '" & Replace(IP(TextLevel.Text), "'", "''") & "' " & _
                "order by level "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            TextLevel.Text = rs.Fields("level").Value
            Display_MejaLevel(TextLevel.Text)
        Else
            ' Wraps around to the lowest level when none is higher.
            query = "select top 1 level from meja order by level "
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                TextLevel.Text = rs.Fields("level").Value
                Display_MejaLevel(TextLevel.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the detail editor for an occupied table, using the table number stored in the strip's
    ''' Name. Unlike the free-table path, it shows the numpad and the ButtonDeleteTable button. The
    ''' query picks the table's unfinished transaction (statusselesai = 0). If several rows match,
    ''' only the first one read fills the fields.
    ''' </summary>
    Private Sub InfoAktif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Set_Password() Then
            Exit Sub
        End If
        Dim bPanel As Panel
        bPanel = CType(sender, Panel)
        PanelLevel.Visible = False
        PanelKey.Visible = False
        PanelNumpad.Visible = True
        PanelInfoBaru.Visible = True
        PanelTable.Visible = True
        TextJumlahBaru.BackColor = Color.Lavender
        LabelInfoBaru.Text = bPanel.Name
        ComboMejaBaru.Text = bPanel.Name
        ButtonDeleteTable.Visible = True
        Dim rs As New ADODB.Recordset
        Dim rs1 As New ADODB.Recordset

        query = "select karyawan.nama, idhari, transaksi.member_id, statusdinein, name, address, phone, jumlahorang " & _
                "from transaksi " & _
                "left join karyawan on transaksi.karyawan_id = karyawan.karyawan_id " & _
                "left join meja on transaksi.meja_id = meja.meja_id " & _
                "where meja.nomor = '" & Replace(bPanel.Name, "'", "''") & "' and statusselesai = 0 "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            TextPICBaru.Text = rs.Fields("nama").Value
            TextJumlahBaru.Text = rs.Fields("jumlahorang").Value
            TextNamaBaru.Text = rs.Fields("name").Value
            TextAddress.Text = rs.Fields("address").Value
            TextPhone.Text = rs.Fields("phone").Value
            LabelID.Text = rs.Fields("idhari").Value
            ' Only statusdinein = 1 counts as Dine In; every other value is labelled Take Away.
            If rs.Fields("statusdinein").Value = 1 Then
                LabelDineIn.Text = "Dine In"
            Else
                LabelDineIn.Text = "Take Away"
            End If
            ' When a member is attached, TextNamaBaru is overwritten with the member's hp column,
            ' aliased as nomor, in place of the transaction's name.
            If rs.Fields("member_id").Value <> "" Then
                query = "select hp nomor from member where member_id = '" & Replace(rs.Fields("member_id").Value & "", "'", "''") & "' "
                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    TextNamaBaru.Text = rs1.Fields("nomor").Value
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The sender's text is the bare table number set in Create_MejaAktif. Users with
    ''' userLevel.Transaksi = 1 get the order-taking screen. Everyone else goes to the cashier panel
    ''' through Set_Kasir with that table number.
    ''' </summary>
    Private Sub Aktif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Set_Password() Then
            Exit Sub
        End If
        Dim b As Button
        Dim rs As New ADODB.Recordset
        b = CType(sender, Button)
        If userLevel.Transaksi = 1 Then
            If userLevel.Kasir = 0 Then
                ButtonKasir.Visible = False
            End If
            ' ButtonBatal_Click runs first to reset the order screen, then the food categories are
            ' set up, before the table's own order is loaded.
            ButtonBatal_Click(sender, e)
            Set_InitialKategoriFood()
            PanelLevel.Visible = False
            PanelMenu.Visible = True
            PanelNumpad.Visible = False
            PanelDigit.Visible = False
            PanelKey.Visible = False
            Timer1.Enabled = True
            LabelJumlahPilih.Text = "1"
            LabelMeja.Text = b.Text
            ' Clearing TextID means no detail id can match in Fill_TransaksiDetail, so i stays 0
            ' and the first grid row gets selected.
            TextID.Text = ""
            query = "select transaksi_id, IDHari, Name, TanggalIn tgl " & _
                        "from transaksi " & _
                        "left join meja on transaksi.meja_id = meja.meja_id " & _
                        "where meja.nomor = '" & Replace(b.Text, "'", "''") & "' and statusselesai = 0 "
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                LabelStart.Text = Format(rs.Fields("tgl").Value, "HH:mm:ss")
                ' TextStart keeps the full date and time, while LabelStart shows only the time.
                ' TextIDC holds the transaction id that ButtonRefresh_Click reloads from.
                TextStart.Text = rs.Fields("tgl").Value
                LabelNama.Text = rs.Fields("name").Value
                LabelIDHariMeja.Text = rs.Fields("IDHari").Value
                TextIDC.Text = rs.Fields("transaksi_id").Value
                Fill_TransaksiDetail(rs.Fields("transaksi_id").Value)
            Else
                ' With no open transaction the header fields are blanked and Fill_TransaksiDetail
                ' is not called.
                LabelStart.Text = ""
                TextStart.Text = ""
                LabelNama.Text = ""
                LabelIDHariMeja.Text = ""
                TextIDC.Text = ""
            End If
        Else
            PanelLevel.Visible = False
            PanelKasir.Visible = True
            PanelNumpad.Visible = False
            PanelKey.Visible = False
            Set_Kasir(b.Text)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the order grid for transaction TID. The grid's bound rows are removed first. Each
    ''' detail line, read in transaksidetail_id order, becomes a numbered row in tCust; a line's
    ''' note becomes an extra unnumbered "Notes" row. A package line shows its main component,
    ''' followed by its displayed components as sub-rows. Two SqlConnections are used because the
    ''' package queries run while the reader on the first connection is still open.
    ''' </summary>
    Private Sub Fill_TransaksiDetail(ByVal TID As String)
        Dim cm As CurrencyManager
        Dim dbConn As New SqlConnection("Data Source=" & IPServer & "\SQLEXPRESS;Initial Catalog=settleUP;User Id=<db_user>;Password=<db_password>;")
        Dim dbConn2 As New SqlConnection("Data Source=" & IPServer & "\SQLEXPRESS;Initial Catalog=settleUP;User Id=<db_user>;Password=<db_password>;")
        Dim dView As DataView
        Dim a, i As Integer

        ' The cast requires the grid's bound list to be a DataView; cm.Count is taken before
        ' clearing, so a is the index of the last existing row.
        cm = Me.BindingContext(DataGridTransaksi.DataSource, DataGridTransaksi.DataMember)
        dView = CType(cm.List, DataView)
        a = cm.Count - 1
        i = 0
        Dim dataPesan As String = ""
        Dim da, da1 As SqlDataReader

        Try
            ' Deleting is allowed only while the clearing loop runs and is switched off again
            ' afterwards. Rows are removed from the last index down to 0, so the indexes still to
            ' be removed stay valid as rows disappear.
            dView.AllowDelete = True
            For a1 As Integer = a To 0 Step -1
                cm.RemoveAt(a1)
            Next
            dView.AllowDelete = False

            ' Lines marked FOC come back with harga 0, so they show a zero price.
            dataPesan = "select masterbarang.nama, statuspaket, statusopenitem, statusfoc, transaksidetail_id, td.jumlah, " & _
                        "case when statusfoc = 1 then 0 else harga end harga, diskon, catatan, statuscetak, statusfoc " & _
                        "from transaksidetail td left join transaksi on td.transaksi_id = transaksi.transaksi_id " & _
                        "left join meja on transaksi.meja_id = meja.meja_id " & _
                        "left join barang on td.barang_id = barang.barang_id " & _
                        "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                        "where transaksi.statusselesai = 0 and td.transaksi_id = '" & Replace(TID, "'", "''") & "' "

            dataPesan &= "order by transaksidetail_id "
            SQLCommand2(dbConn, da, dataPesan)
            Dim row As DataRow
            Dim u As Integer = 1
            Dim interval As Integer = 0
            While da.Read
                row = tCust.NewRow
                row("No") = u
                row("Item") = IP(da("nama"))
                row("Qty") = IA(da("jumlah"))
                ' The shown price is the unit price after a percentage discount, not multiplied by
                ' Qty. For example, harga 50000 with diskon 10 gives 50000 × 0.9 = 45000, which
                ' Angka then formats.
                row("Harga") = Angka(IA(da("harga")) * (1 - (IA(da("diskon")) / 100)))
                If IA(da("statuspaket")) = 1 Then
                    row("Status") = "Paket"
                ElseIf IA(da("statusopenitem")) = 1 Then
                    row("Status") = "Open"
                Else
                    row("Status") = ""
                End If
                row("Num") = da("transaksidetail_id")
                row("Print") = da("statuscetak")
                ' interval counts every grid row added so far, including notes and package
                ' sub-rows, so i becomes the grid index of the detail matching TextID. If the
                ' first detail has a note, the second detail sits at index 2.
                If TextID.Text = da("transaksidetail_id") Then
                    i = interval
                End If

                ' For a package, the header row shows the main component (statusmain = 1) instead:
                ' its name and quantity, and its price unless that component is FOC. Only the
                ' first matching row is read.
                If IA(da("statuspaket")) = 1 Then
                    dataPesan = "select TransaksiPaketDetail_id, masterbarang.nama, statusopenitem, td.jumlah, " & _
                                "td.harga * (1 - (td.diskon/100)) harga, catatan, statusfoc " & _
                                "from TransaksiPaketDetail td left join transaksi on td.transaksi_id = transaksi.transaksi_id " & _
                                "left join meja on transaksi.meja_id = meja.meja_id " & _
                                "left join barang on td.barang_id = barang.barang_id " & _
                                "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                                "where transaksidetail_id = '" & Replace(da("transaksidetail_id") & "", "'", "''") & "' " & _
                                "and statusvisible = 1 and statusmain = 1 " & _
                                "and td.transaksi_id = '" & Replace(TID, "'", "''") & "' "
                    dataPesan &= "order by TransaksiPaketDetail_ID "
                    SQLCommand2(dbConn2, da1, dataPesan)
                    If da1.Read Then
                        row("Item") = IP(da1("nama"))
                        row("Qty") = IA(da1("jumlah"))
                        If IA(da1("statusfoc")) <> 1 Then
                            row("Harga") = Angka(IA(da1("harga")))
                        End If
                    End If
                End If
                tCust.Rows.Add(row)
                interval += 1

                ' The note row is added after the detail row and before any package sub-rows, so
                ' it sits directly under its item.
                If IP(da("catatan")) <> "" Then
                    row = tCust.NewRow
                    row("Item") = vbTab & IP(da("catatan"))
                    row("Status") = "Notes"
                    tCust.Rows.Add(row)
                    interval += 1
                End If

                ' Visible, displayed non-main components become sub-rows numbered "P" plus the
                ' parent's number, e.g. P3 under item 3. A sub-row shows a price only when it is
                ' not FOC and the price is nonzero, and each sub-row may get its own note row.
                If IA(da("statuspaket")) = 1 Then
                    dataPesan = "select TransaksiPaketDetail_id, masterbarang.nama, statusopenitem, td.jumlah, " & _
                                "td.harga * (1 - (td.diskon/100)) harga, catatan, statusfoc " & _
                                "from TransaksiPaketDetail td left join transaksi on td.transaksi_id = transaksi.transaksi_id " & _
                                "left join meja on transaksi.meja_id = meja.meja_id " & _
                                "left join barang on td.barang_id = barang.barang_id " & _
                                "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                                "where transaksidetail_id = '" & Replace(da("transaksidetail_id") & "", "'", "''") & "' " & _
                                "and statusvisible = 1 and statusdisplay = 1 and statusmain <> 1 " & _
                                "and td.transaksi_id = '" & Replace(TID, "'", "''") & "' "
                    dataPesan &= "order by TransaksiPaketDetail_ID "
                    SQLCommand2(dbConn2, da1, dataPesan)
                    While da1.Read
                        Dim row2 As DataRow
                        row2 = tCust.NewRow
                        row2("No") = "P" & u
                        row2("Item") = IP(da1("nama"))
                        row2("Qty") = IA(da1("jumlah"))
                        If IA(da1("statusfoc")) <> 1 Then
                            If IA(da1("harga")) <> 0 Then
                                row2("Harga") = Angka(IA(da1("harga")))
                            End If
                        End If
                        If IA(da1("statusopenitem")) = 1 Then
                            row2("Status") = "Open"
                        End If
                        row2("Num") = da1("transaksipaketdetail_id")
                        tCust.Rows.Add(row2)
                        interval += 1

                        If IP(da1("catatan")) <> "" Then
                            row2 = tCust.NewRow
                            row2("Item") = vbTab & IP(da1("catatan"))
                            row2("Status") = "Notes"
                            tCust.Rows.Add(row2)
                            interval += 1
                        End If
                    End While
                End If
                ' u advances once per detail line, not per grid row, so the No column counts items
                ' while notes and sub-rows take no number.
                u += 1
            End While
            ' Calculate_Netto runs only after every row has loaded. If an exception occurs, the
            ' message is shown instead and the totals are not recalculated here.
            Calculate_Netto()
        Catch ex As Exception
            ShowMsgBox(ex.ToString)
        Finally
            ' Both readers are closed and both connections disposed whether the loading succeeded
            ' or failed.
            If da1 IsNot Nothing Then da1.Close()
            If da IsNot Nothing Then da.Close()
            dbConn2.Dispose()
            dbConn.Dispose()
        End Try

        Try
            ' Scrolls to the end of the grid, then selects row i. Any error in this step, for
            ' instance on an empty grid, is ignored.
            DataGridTransaksi.ScrollToRow(cm.Count)
            DataGridTransaksi.Select(i)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        Fill_TransaksiDetail(TextIDC.Text)
    End Sub

    ''' <summary>
    ''' Prepares a new order for a free table. The table number is the button text before its first
    ''' line break, so text without a line break makes Substring throw. The PIC defaults to nama,
    ''' and the guest count is prefilled with the table's seat count from meja.kursi.
    ''' </summary>
    Private Sub TidakAktif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Set_Password() Then
            Exit Sub
        End If
        Dim b As Button
        b = CType(sender, Button)
        Dim mejaN As String = ""
        mejaN = b.Text.Substring(0, b.Text.IndexOf(vbCrLf))
        PanelLevel.Visible = False
        PanelKey.Visible = True
        PanelNumpad.Visible = False
        PanelInfoBaru.Visible = True
        PanelTable.Visible = True
        TextNamaBaru.BackColor = Color.Lavender
        LabelInfoBaru.Text = ""
        ButtonDeleteTable.Visible = False
        ComboMejaBaru.Text = mejaN
        TextPICBaru.Text = nama
        TextJumlahBaru.Text = ""
        TextNamaBaru.Text = ""
        TextAddress.Text = ""
        TextPhone.Text = ""
        LabelDineIn.Text = "Dine In"
        Dim rs As New ADODB.Recordset

        query = "select kursi from meja where nomor = '" & Replace(mejaN, "'", "''") & "' "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            TextJumlahBaru.Text = IA(rs.Fields("kursi").Value)
        End If
        ' The next daily ID is the highest idhari among today's transactions plus one; if the last
        ' is 17, the new one is 18. When no transaction exists today, numbering starts from
        ' master.nokasir. Style 20 in the query reduces tanggalin to yyyy-mm-dd, so the match only
        ' works if Format_Date returns that same form.
        query = "select top 1 idhari from transaksi where convert(varchar(10),tanggalin,20) = '" & Format_Date(Now().Date) & "' order by idhari desc "
        SQLCommand(conn, rs, query)
        If rs.EOF Then
            query = "select nokasir from master"
            SQLCommand(conn, rs, query)
            LabelID.Text = rs.Fields(0).Value
        Else
            LabelID.Text = IA(rs.Fields(0).Value) + 1
        End If
    End Sub

    ''' <summary>
    ''' Starts an order with no table: LabelDineIn is set to Take Away before Input_DirectOrder
    ''' runs.
    ''' </summary>
    Private Sub ButtonTanpaMeja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTanpaMeja.Click
        If Not Set_Password() Then
            Exit Sub
        End If
        LabelDineIn.Text = "Take Away"
        Input_DirectOrder()
    End Sub

End Class
