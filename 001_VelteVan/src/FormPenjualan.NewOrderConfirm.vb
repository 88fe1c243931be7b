Imports ADODB

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Confirms the new-order dialog. When LabelInfoBaru is empty it creates a new open transaksi
    ''' row and opens the menu for it. Otherwise it edits the open order of the table named in
    ''' LabelInfoBaru, moving it to another table if the combo now shows a different one.
    ''' </summary>
    Private Sub ButtonOKBaru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOKBaru.Click

        ' M1 is reused for every lookup below, so each SQLCommand call replaces the previous
        ' result before its fields are read.
        Dim M1, M2 As New Recordset
        ' Counts how many times the day-number loop has deleted its own row and tried again; it
        ' goes back to 0 after the fifth repeat.
        Dim TLimit As Integer

        TLimit = 0

        ' A table is only required while PanelTable is shown. Without the table panel the order is
        ' saved with an empty meja_id.
        If PanelTable.Visible = True And ComboMejaBaru.Text = "" Then
            WarningMsgBox("Please choose a table")
            Exit Sub
        End If

        If IsNumeric(IA(TextJumlahBaru.Text)) = False Then
            WarningMsgBox("Value should be in numeric format")
            Exit Sub
        End If

        Dim mejaid As String = ""

        ' If no table matches the number, mejaid stays "". The take-away queries further down look
        ' for rows whose meja_id = ''.
        query = "select meja_id from meja where nomor = '" & Replace(ComboMejaBaru.Text, "'", "''") & "' "
        SQLCommand(conn, M1, query)
        If M1.EOF = False Then
            mejaid = M1.Fields(0).Value
        End If

        Dim NamaPelanggan As String = TextNamaBaru.Text
        Dim memberid As String = ""

        ' A guest count of 0 is stored as 1 before it goes into the insert or update.
        If IA(TextJumlahBaru.Text) = 0 Then
            TextJumlahBaru.Text = "1"
        End If

        ' The customer-name box also works as a phone lookup against member.hp, and only active
        ' members match. On a match, the member's own name replaces the typed text for the insert,
        ' and the address and phone boxes are overwritten.
        query = "select member_id, nama, alamat1, telepon from member where hp = '" & IP(TextNamaBaru.Text) & "' " & _
                "and statusaktif = 1 "
        SQLCommand(conn, M1, query)
        If M1.EOF = False Then
            memberid = M1.Fields(0).Value
            NamaPelanggan = M1.Fields(1).Value
            TextAddress.Text = IP(M1.Fields("alamat1").Value)
            TextPhone.Text = IP(M1.Fields("telepon").Value)
        End If

        ' An empty LabelInfoBaru marks a new order; any other text is the table number of an order
        ' being edited.
        If LabelInfoBaru.Text = "" Then

            If PanelTable.Visible = True Then
                ' A table counts as taken while it has any transaksi row with statusselesai = 0.
                query = "select transaksi_id from transaksi left join meja on transaksi.meja_id = meja.meja_id " & _
                        "where meja.nomor = '" & Replace(ComboMejaBaru.Text, "'", "''") & "' " & _
                        "and statusselesai = 0 "
                SQLCommand(conn, M1, query)
                If M1.EOF = False Then
                    WarningMsgBox("Table " & ComboMejaBaru.Text & " is already been used")
                    Exit Sub
                End If
            End If

            ' The parts are joined without zero padding, so 9:05:02 becomes "9:5:2" and month 3,
            ' day 7 gives "-3-7".
            Dim Hari As String = Now.Year & "-" & Now.Month & "-" & Now.Day
            Dim Jam As String = Now.Hour & ":" & Now.Minute & ":" & Now.Second

            ' Inserts a row under the next free day number, then checks whether another terminal
            ' holds an open row with the same number. If one does, this terminal deletes its own
            ' row and tries again with a freshly computed number.
            Do

                ' hitung idhari yang terbaru
                query = "select top 1 idhari from transaksi " & _
                        "where convert(varchar(10),tanggalin,20) = '" & Format_Date(Now.Date) & "' " & _
                        "order by idhari desc "
                SQLCommand(conn, M1, query)
                ' With no transaction yet today, numbering starts from master.nokasir. Otherwise
                ' it is the highest idhari today plus one, e.g. a top value of 41 gives 42.
                If M1.EOF = True Then
                    query = "select nokasir from master"
                    SQLCommand(conn, M1, query)
                    LabelID.Text = M1.Fields(0).Value
                Else
                    LabelID.Text = IA(M1.Fields(0).Value) + 1
                End If

                ' Values are positional, so their order must match the column order of the
                ' transaksi table. The first value is the id returned by Generate_Nomor for today.
                query = "insert into transaksi values (" & _
                        "'" & Generate_Nomor(conn, Now.Date, "Transaksi", "T") & "',"
                query = query & IA(LabelID.Text) & ","

                query = query & "'" & NoMesin & "','" & Hari & " " & Jam & "',NULL,'" & mejaid & "','" & memberid & "','" & Replace(NamaPelanggan, "'", "''") & "'," & _
                        "'" & IP(TextAddress.Text) & "','" & IP(TextPhone.Text) & "'," & IA(TextJumlahBaru.Text) & ",'" & KaryawanID & "','',0,0,0,0,0,0,0,'',"

                ' The dine-in flag is the first of the last four values: 1 for "Dine In", 0 for
                ' anything else.
                If LabelDineIn.Text = "Dine In" Then
                    query = query & "1,0,0,'')"
                Else
                    query = query & "0,0,0,'')"
                End If

                ExecuteQuery(conn, query)

                ' Only rows from other terminals (nomesin <>) that are still open count as a
                ' clash. This terminal's own new row never blocks the loop.
                query = "select transaksi_id from transaksi where idhari = " & IA(LabelID.Text) & " " & _
                        "and nomesin <> '" & NoMesin & "' and statusselesai = 0 "
                SQLCommand(conn, M1, query)
                If M1.EOF = True Then
                    Exit Do
                End If

                If TLimit = 5 Then
                    ' The fifth repeat clears this terminal's own row and the open take-away rows
                    ' of other terminals that hold the same day number.
                    query = "delete from transaksi where idhari = " & IA(LabelID.Text) & " and statusselesai = 0 " & _
                            "and (nomesin = '" & NoMesin & "' or (isnull(tanggalout,'') = '' and meja_id = '')) "
                    conn.Execute(query)
                    TLimit = 0
                Else
                    ' On repeats one to four, only this terminal's row is removed, so the next
                    ' pass recomputes idhari from the rows that remain.
                    query = "delete from transaksi where idhari = " & IA(LabelID.Text) & " " & _
                            "and nomesin = '" & NoMesin & "' and statusselesai = 0 "
                    ExecuteQuery(conn, query)
                    TLimit = TLimit + 1
                End If

            Loop

            ' Once the row is saved, the form switches from the new-order panel to the menu with
            ' the quantity reset to 1. The cancel handler and Set_InitialKategoriFood run first,
            ' before the panels are set.
            If PanelTable.Visible = True Then

                If userLevel.Kasir = 0 Then
                    ButtonKasir.Visible = False
                End If

                ButtonBatal_Click(sender, e)
                Set_InitialKategoriFood()

                PanelInfoBaru.Visible = False
                PanelLevel.Visible = False
                PanelMenu.Visible = True
                PanelNumpad.Visible = False
                PanelDigit.Visible = False
                PanelKey.Visible = False

                Timer1.Enabled = True

                LabelJumlahPilih.Text = "1"
                TextID.Text = ""
                LabelMeja.Text = ComboMejaBaru.Text

                ' The new order is read back by table number to fill the header labels. TextIDC
                ' keeps its transaksi_id, and Fill_TransaksiDetail loads its lines.
                query = "select transaksi_id, IDHari, Name, TanggalIn tgl from transaksi left join meja on transaksi.meja_id = meja.meja_id " & _
                        "where meja.nomor = '" & Replace(ComboMejaBaru.Text, "'", "''") & "' " & _
                        "and statusselesai = 0 "
                SQLCommand(conn, M1, query)
                If M1.EOF = False Then
                    LabelStart.Text = Format(M1.Fields("tgl").Value, "HH:mm:ss")
                    TextStart.Text = M1.Fields("tgl").Value
                    LabelNama.Text = M1.Fields("name").Value
                    LabelIDHariMeja.Text = M1.Fields("IDHari").Value
                    TextIDC.Text = M1.Fields("transaksi_id").Value

                    Fill_TransaksiDetail(M1.Fields("transaksi_id").Value)
                Else
                    ' With no open row for the table, the header labels are cleared and TextIDC
                    ' keeps its previous value.
                    LabelStart.Text = ""
                    TextStart.Text = ""
                    LabelNama.Text = ""
                    LabelIDHariMeja.Text = ""
                End If
            Else
                ButtonBatal_Click(sender, e)
                Set_InitialKategoriFood()

                PanelLevel.Visible = False
                PanelInfoBaru.Visible = False
                PanelMenu.Visible = True
                PanelNumpad.Visible = False
                PanelDigit.Visible = False
                PanelKey.Visible = False

                Timer1.Enabled = True

                LabelJumlahPilih.Text = "1"
                LabelMeja.Text = ""
                TextID.Text = ""
                ' Take-away rows have no table, so the new row is found by empty meja_id, customer
                ' name and the day number chosen in the loop. NamaPelanggan may be the member name
                ' rather than the typed text.
                query = "select transaksi_id, IDHari, Name, TanggalIn tgl from transaksi " & _
                        "where meja_id = '' and name = '" & Replace(NamaPelanggan, "'", "''") & "' " & _
                        "and statusselesai = 0 and IDHari = '" & LabelID.Text & "' "
                SQLCommand(conn, M1, query)
                If M1.EOF = False Then
                    LabelStart.Text = Format(M1.Fields("tgl").Value, "HH:mm:ss")
                    TextStart.Text = M1.Fields("tgl").Value
                    LabelNama.Text = M1.Fields("name").Value
                    LabelIDHariMeja.Text = M1.Fields("IDHari").Value
                    TextIDC.Text = M1.Fields("transaksi_id").Value
                    LabelMeja.Text = ""
                    Fill_TransaksiDetail(M1.Fields("transaksi_id").Value)
                End If
            End If

        Else
            ' The table was changed while editing, so the new table must be free before the order
            ' is moved.
            If ComboMejaBaru.Text <> LabelInfoBaru.Text Then
                query = "select transaksi_id from transaksi left join meja on transaksi.meja_id = meja.meja_id " & _
                        "where meja.nomor = '" & Replace(ComboMejaBaru.Text, "'", "''") & "' " & _
                        "and statusselesai = 0 "
                SQLCommand(conn, M1, query)
                If M1.EOF = False Then
                    WarningMsgBox("Table " & ComboMejaBaru.Text & " is already been used")
                    Exit Sub
                End If

                ' The open order of the original table is updated, including its meja_id, so it
                ' moves to the new table. The name comes straight from the text box, not from the
                ' member lookup.
                query = "select transaksi_id from transaksi left join meja on transaksi.meja_id = meja.meja_id " & _
                        "where meja.nomor = '" & IP(LabelInfoBaru.Text) & "' " & _
                        "and statusselesai = 0 "
                SQLCommand(conn, M1, query)
                If M1.EOF = False Then
                    query = "update transaksi set " & _
                            "member_id = '" & memberid & "', " & _
                            "name = '" & IP(TextNamaBaru.Text) & "', " & _
                            "address = '" & IP(TextAddress.Text) & "', " & _
                            "phone = '" & IP(TextPhone.Text) & "', " & _
                            "jumlahorang = " & IA(TextJumlahBaru.Text) & ", " & _
                            "transaksi.meja_id = '" & mejaid & "' " & _
                            "where transaksi_id = '" & IP(M1.Fields(0).Value) & "' "
                    ExecuteQuery(conn, query)
                End If

                ' Call_CancelBaru runs after the move even when the original table had no open
                ' order to update.
                Call_CancelBaru()
            Else
                ' Same table: the details are updated through a join on the table number, and
                ' meja_id is left unchanged.
                query = "update transaksi set " & _
                        "member_id = '" & memberid & "', " & _
                        "name = '" & IP(TextNamaBaru.Text) & "', " & _
                        "address = '" & IP(TextAddress.Text) & "', " & _
                        "phone = '" & IP(TextPhone.Text) & "', " & _
                        "jumlahorang = " & IA(TextJumlahBaru.Text) & " " & _
                        "from transaksi left join meja on transaksi.meja_id = meja.meja_id " & _
                        "where meja.nomor = '" & IP(LabelInfoBaru.Text) & "' and statusselesai = 0 "
                ExecuteQuery(conn, query)
                Call_CancelBaru()
            End If
        End If
    End Sub

End Class
