Imports ADODB

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears every open transaction that has no table for this NoMesin, reversing its item
    ''' quantities. It then resets the new-order panel and proposes the next daily ID in LabelID.
    ''' </summary>
    Private Sub Input_DirectOrder()
        Dim rs, rsd, rspd As New Recordset
        Dim barang_id_loc As Barang

        ' Only unfinished transactions (statusselesai = 0) with an empty meja_id and this
        ' machine's NoMesin are cleared, so orders placed at a table are left untouched.
        query = "select transaksi_id from transaksi where meja_id = '' and statusselesai = 0 and nomesin = '" & NoMesin & "' "
        SQLCommand(conn, rs, query)
        Do Until rs.EOF

            'pemesanan detail
            query = "select * from transaksidetail where statuscetak = 1 and transaksi_id = '" & rs.Fields(0).Value & "' "
            ' Only detail lines with statuscetak = 1 are reversed. Each one goes to AddPenjualan
            ' with its quantity negated and dated today; for example, jumlah 3 is passed as -3.
            SQLCommand(conn, rsd, query)
            Do Until rsd.EOF
                barang_id_loc = New Barang(conn, rsd.Fields("barang_id").Value)
                barang_id_loc.AddPenjualan(-1 * IA(rsd.Fields("jumlah").Value), Now.Date)

                'pemesanan paket detail
                query = "select * from transaksipaketdetail where transaksidetail_id = '" & rsd.Fields("transaksidetail_id").Value & "' "
                ' Package components under the current detail line are reversed the same way. rspd
                ' is requeried for each detail row, so it only holds that row's components.
                SQLCommand(conn, rspd, query)
                Do Until rspd.EOF
                    barang_id_loc = New Barang(conn, rspd.Fields("barang_id").Value)
                    barang_id_loc.AddPenjualan(-1 * IA(rspd.Fields("jumlah").Value), Now.Date)
                    rspd.Move(1)
                Loop

                rsd.Move(1)
            Loop

            'pemesanan resep detail
            query = "select * from transaksiresepdetail where transaksi_id = '" & rs.Fields(0).Value & "' "
            ' rsd can be requeried for recipe rows here because the detail loop has already run it
            ' to EOF.
            SQLCommand(conn, rsd, query)
            Do Until rsd.EOF
                barang_id_loc = New Barang(conn, rsd.Fields("barang_id").Value)
                barang_id_loc.AddPenjualan(-1 * IA(rsd.Fields("jumlah").Value), Now.Date)
                rsd.Move(1)
            Loop


            ' The deletes come only after all reversals for this transaction, so the detail,
            ' package and recipe queries above still find their rows. Payment rows for the
            ' transaction are removed as well.
            query = "delete from transaksidetail where transaksi_id = '" & rs.Fields(0).Value & "' "
            ExecuteQuery(conn, query)
            query = "delete from transaksi where transaksi_id = '" & rs.Fields(0).Value & "' "
            ExecuteQuery(conn, query)
            query = "delete from transaksipaketdetail where transaksi_id = '" & rs.Fields(0).Value & "' "
            ExecuteQuery(conn, query)
            query = "delete from transaksiresepdetail where transaksi_id = '" & rs.Fields(0).Value & "' "
            ExecuteQuery(conn, query)
            query = "delete from pembayaran where transaksi_id = '" & rs.Fields(0).Value & "' "
            ExecuteQuery(conn, query)

            ' rs is not requeried inside the loop, so it still walks the original list of
            ' transaction IDs.
            rs.Move(1)
        Loop

        ' Switches to the new-order entry screen with the text keyboard showing instead of the
        ' numpad.
        PanelLevel.Visible = False
        PanelKey.Visible = True
        PanelNumpad.Visible = False
        PanelInfoBaru.Visible = True
        PanelTable.Visible = False


        ' Making PanelInfoBaru visible fires its VisibleChanged handler, which whites out all
        ' input backgrounds, so this highlight has to be set afterwards.
        TextNamaBaru.BackColor = Color.Lavender
        LabelInfoBaru.Text = ""
        ButtonDeleteTable.Visible = False

        ' The PIC field defaults to the logged-in nama, and the other inputs start empty.
        TextPICBaru.Text = nama
        TextJumlahBaru.Text = ""
        TextNamaBaru.Text = ""
        TextAddress.Text = ""
        TextPhone.Text = ""

        ' Converting tanggalin with style 20 into varchar(10) leaves only the yyyy-mm-dd part,
        ' which is compared with today. The next ID is today's highest plus one; for example, 41
        ' gives 42.
        query = "select top 1 idhari from transaksi where convert(varchar(10),tanggalin,20) = '" & Format_Date(Now.Date) & "' order by idhari desc "
        SQLCommand(conn, rs, query)
        ' If there is no transaction yet today, nokasir from master is shown exactly as stored,
        ' without adding one.
        If rs.EOF Then
            query = "select nokasir from master"
            SQLCommand(conn, rs, query)
            LabelID.Text = rs.Fields(0).Value
        Else
            LabelID.Text = IA(rs.Fields(0).Value) + 1
        End If


    End Sub

    ''' <summary>
    ''' Backgrounds are reset and Add_Combo runs each time the panel is shown; hiding the panel does
    ''' nothing.
    ''' </summary>
    Private Sub PanelInfoBaru_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelInfoBaru.VisibleChanged
        If PanelInfoBaru.Visible Then
            Display_Default_InputBaru()

            Add_Combo()
        End If
    End Sub

    ''' <summary>
    ''' Each click handler calls this before highlighting its own box, so at most one of these four
    ''' inputs is lavender.
    ''' </summary>
    Private Sub Display_Default_InputBaru()
        TextJumlahBaru.BackColor = Color.White
        TextNamaBaru.BackColor = Color.White
        TextPhone.BackColor = Color.White
        TextAddress.BackColor = Color.White
    End Sub

    Private Sub TextJumlahBaru_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextJumlahBaru.Click
        Display_Default_InputBaru()

        ' The quantity box is the only one here that shows the numpad instead of the keyboard.
        TextJumlahBaru.BackColor = Color.Lavender
        PanelKey.Visible = False
        PanelNumpad.Visible = True
    End Sub

    Private Sub TextNamaBaru_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextNamaBaru.Click
        Display_Default_InputBaru()

        TextNamaBaru.BackColor = Color.Lavender
        PanelKey.Visible = True
        PanelNumpad.Visible = False
    End Sub

    Private Sub TextPhone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPhone.Click
        Dim rsSup As New Recordset
        ' Looks up an active member whose hp matches the text typed in TextNamaBaru. On a match it
        ' fills the phone and address; with no match, the existing text is kept.
        query = "select member_id, nama, telepon, alamat1 from member where hp = '" & IP(TextNamaBaru.Text) & "' and statusaktif = 1"
        SQLCommand(conn, rsSup, query)
        If Not rsSup.EOF Then
            TextPhone.Text = rsSup.Fields("telepon").Value
            TextAddress.Text = rsSup.Fields("alamat1").Value
        End If

        Display_Default_InputBaru()

        TextPhone.BackColor = Color.Lavender
        PanelKey.Visible = True
        PanelNumpad.Visible = False
    End Sub

    Private Sub TextAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextAddress.Click
        Dim rsSup As New Recordset
        ' Uses the same lookup as TextPhone_Click, so clicking either contact box fills both of
        ' them.
        query = "select member_id, nama, telepon, alamat1 from member where hp = '" & IP(TextNamaBaru.Text) & "' and statusaktif = 1"
        SQLCommand(conn, rsSup, query)
        If Not rsSup.EOF Then
            TextPhone.Text = rsSup.Fields("telepon").Value
            TextAddress.Text = rsSup.Fields("alamat1").Value
        End If

        Display_Default_InputBaru()

        TextAddress.BackColor = Color.Lavender
        PanelKey.Visible = True
        PanelNumpad.Visible = False
    End Sub

    Private Sub ButtonCancelBaru_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancelBaru.Click
        Call_CancelBaru()
    End Sub


    ''' <summary>
    ''' Clears the logged-in employee's identity and password, returns to the level and option
    ''' panels, and then redraws the tables for the level in TextLevel.
    ''' </summary>
    Private Sub Call_CancelBaru()
        KaryawanID = ""
        nama = ""
        level = ""
        user = ""
        TextPassword.Text = ""
        PanelLevel.Visible = True
        PanelOption.Visible = True
        PanelPilih.Visible = False
        PanelMenu.Visible = False
        PanelInfoBaru.Visible = False
        PanelNumpad.Visible = False
        PanelKey.Visible = False
        PanelPrint.Visible = False

        Display_MejaLevel(TextLevel.Text)
    End Sub

    Private Sub ButtonDeleteTable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDeleteTable.Click
        Dim rs As New Recordset
        ' Deletion is refused if any open transaction on the table numbered in LabelInfoBaru
        ' already has a printed detail line.
        query = "select td.transaksi_id from transaksidetail td left join transaksi on td.transaksi_id = transaksi.transaksi_id left join meja on transaksi.meja_id = meja.meja_id " & _
                "where meja.nomor = '" & Replace(LabelInfoBaru.Text, "'", "''") & "' and transaksi.statusselesai = 0 and statuscetak = 1 "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            WarningMsgBox("Data can not be deleted")
            Exit Sub
        End If

        ' Detail, package and recipe rows are deleted before the transaksi rows because these
        ' joins find them through transaksi. If transaksi were removed first, the child rows would
        ' no longer match.
        query = "delete transaksidetail from transaksidetail, transaksi, meja where transaksidetail.transaksi_id = transaksi.transaksi_id and transaksi.meja_id = meja.meja_id and meja.nomor = '" & Replace(LabelInfoBaru.Text, "'", "''") & "' and transaksi.statusselesai = 0 and nomesin = '" & NoMesin & "' "
        ExecuteQuery(conn, query)

        query = "delete transaksipaketdetail from transaksipaketdetail, transaksi, meja where transaksipaketdetail.transaksi_id = transaksi.transaksi_id and transaksi.meja_id = meja.meja_id and meja.nomor = '" & Replace(LabelInfoBaru.Text, "'", "''") & "' and transaksi.statusselesai = 0 and nomesin = '" & NoMesin & "' "
        ExecuteQuery(conn, query)

        query = "delete transaksiresepdetail from transaksiresepdetail, transaksi, meja where transaksiresepdetail.transaksi_id = transaksi.transaksi_id and transaksi.meja_id = meja.meja_id and meja.nomor = '" & Replace(LabelInfoBaru.Text, "'", "''") & "' and transaksi.statusselesai = 0 and nomesin = '" & NoMesin & "' "
        ExecuteQuery(conn, query)

        query = "delete transaksi from transaksi, meja where transaksi.meja_id = meja.meja_id and meja.nomor = '" & Replace(LabelInfoBaru.Text, "'", "''") & "' and transaksi.statusselesai = 0 and nomesin = '" & NoMesin & "' "
        ExecuteQuery(conn, query)

        ' After the table is cleared, the user is logged out just as with Cancel.
        Call_CancelBaru()
    End Sub
End Class
