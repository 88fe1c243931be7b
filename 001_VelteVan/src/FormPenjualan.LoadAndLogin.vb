Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form opens. Both connections are opened before anything queries, because
    ''' Add_Combo and the level lookup below read through conn.
    ''' </summary>
    Private Sub FormPenjualan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        Set_Connection()


        ' conn is the shared connection that every method in this form uses for the main database,
        ' on the SQLEXPRESS instance at IPServer.
        conn = New ADODB.Connection
        conn.ConnectionString = "Driver={SQL Server};" & _
                                "Server=" & IPServer & "\SQLEXPRESS;" & _
                                "Database=settleUP;" & _
                                "User Id=root;Password=<password>;DataTypeCompatibility=80;"
        conn.Open()

        conn_temp = New ADODB.Connection
        conn_temp.ConnectionString = "DSN=OTemp"    ' Deklarasi datasource utk table tidak permanen (disimpan di RAM)
        conn_temp.Open()

        Set_DataGrid()
        Add_Combo()

        ' Sorting by Level makes the first row the lowest level, and that level becomes the
        ' starting TextLevel. An empty Meja table hides the floor panel instead, and ButtonDineIn
        ' then goes straight to login.
        query = "select Level from Meja order by Level "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            TextLevel.Text = IP(rs(0).Value)
            Display_MejaLevel(TextLevel.Text)
            PanelLantai.Visible = True
        Else
            PanelLantai.Visible = False
        End If

        ' Each of the five grids gets its second child control set to 40 wide. Each grid must
        ' already hold at least two child controls, or Controls(1) throws
        ' ArgumentOutOfRangeException.
        DataGridTransaksi.Controls(1).Width = 40
        DataGridList.Controls(1).Width = 40
        DataGridOrder.Controls(1).Width = 40
        DataGridPembayaran.Controls(1).Width = 40
        DataGridZ.Controls(1).Width = 40

        ' Proteksi runs on every load, after the screen is built. Its errors are caught inside it,
        ' so Load finishes even when its statements fail.
        Proteksi()
    End Sub
    Sub CheckForUpdates()
        FProgress.Cek_Application()
    End Sub
    ''' <summary>
    ''' Applies schema and data changes at every start. Each Try block stops at its first failing
    ''' statement and ignores the error.
    ''' </summary>
    Private Sub Proteksi()
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        ' All index statements share one Try. The first one that throws, such as an index that
        ' already exists, skips every statement after it.
        Try
            conn.Execute("CREATE CLUSTERED INDEX Bank_ID ON Bank (Bank_ID)")
            conn.Execute("CREATE CLUSTERED INDEX Barang_ID ON Barang (Barang_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX MasterBarang_ID ON Barang (MasterBarang_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX MasterBarang_ID ON ConversiBarang (MasterBarang_ID)")
            conn.Execute("CREATE CLUSTERED INDEX Grup ON Grup (Grup)")
            conn.Execute("CREATE CLUSTERED INDEX Karyawan_ID ON Karyawan (Karyawan_ID)")
            conn.Execute("CREATE CLUSTERED INDEX Log_ID ON [Log] (Log_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX ID ON [Log] (ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Modul ON [Log] (Modul)")
            conn.Execute("CREATE CLUSTERED INDEX Member_ID ON Member (Member_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX MasterBarang_ID ON OpenItem (MasterBarang_ID)")
            conn.Execute("CREATE CLUSTERED INDEX Paket_ID ON Paket (Paket_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX MasterBarang_ID ON Paket (MasterBarang_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX MasterBarang_ID ON PaketDetail (MasterBarang_ID)")
            conn.Execute("CREATE CLUSTERED INDEX Pembayaran_ID ON Pembayaran (Pembayaran_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Transaksi_ID ON Pembayaran (Transaksi_ID)")
            conn.Execute("CREATE CLUSTERED INDEX Penerimaan_ID ON Penerimaan (Penerimaan_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Penerimaan_ID ON PenerimaanDetail (Penerimaan_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Barang_ID ON PenerimaanDetail (Barang_ID)")
            conn.Execute("CREATE CLUSTERED INDEX Pengeluaran_ID ON Pengeluaran (Pengeluaran_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Pengeluaran_ID ON PengeluaranDetail (Pengeluaran_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Barang_ID ON PengeluaranDetail (Barang_ID)")
            conn.Execute("CREATE CLUSTERED INDEX PO_ID ON PO (PO_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX PO_ID ON PODetail (PO_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX BarangMaster_ID ON PODetail (BarangMaster_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX ID ON [Print] (ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Modul ON [Print] (Modul)")
            conn.Execute("CREATE CLUSTERED INDEX Resep_ID ON Resep (Resep_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX MasterBarang_ID ON Resep (MasterBarang_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX MasterBarang_ID ON ResepDetail (MasterBarang_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Barang_ID ON SaldoBarang (Barang_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Barang_ID ON StokOpnameDetail (Barang_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Barang_ID ON StokRusakDetail (Barang_ID)")
            conn.Execute("CREATE CLUSTERED INDEX Supplier_ID ON Supplier (Supplier_ID)")
            conn.Execute("CREATE CLUSTERED INDEX Transaksi_ID ON Transaksi (Transaksi_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Transaksi_ID ON TransaksiDetail (Transaksi_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Barang_ID ON TransaksiDetail (Barang_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Transaksi_ID ON TransaksiPaketDetail (Transaksi_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Barang_ID ON TransaksiPaketDetail (Barang_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Transaksi_ID ON TransaksiResepDetail (Transaksi_ID)")
            conn.Execute("CREATE NONCLUSTERED INDEX Barang_ID ON TransaksiResepDetail (Barang_ID)")
        Catch ex As Exception
        End Try

        ' ALTER TABLE throws once PODetail already has Unit. Because it comes first in this Try,
        ' the data changes below run only on the start where the column is added.
        Try
            query = "ALTER TABLE PODetail ADD Unit varchar(255)"
            conn.Execute(query)

            ' Open-item status is switched off for products whose name contains "ice", and their
            ' OpenItem rows are deleted. Both statements use the same escaped ID.
            query = "SELECT MasterBarang_ID FROM MasterBarang WHERE StatusOpenItem = 1 and nama like '%ice%' "
            SQLCommand(conn, rs, query)
            While rs.EOF = False
                query = "update masterbarang set statusopenitem = 0 where masterbarang_id = '" & Replace(rs("masterbarang_id").Value & "", "'", "''") & "' "
                conn.Execute(query)

                query = "delete from openitem where masterbarang_id = '" & Replace(rs("masterbarang_id").Value & "", "'", "''") & "' "
                conn.Execute(query)

                rs.Move(1)
            End While

            ' Same treatment for products whose name contains "sugar".
            query = "SELECT MasterBarang_ID FROM MasterBarang WHERE StatusOpenItem = 1 and nama like '%sugar%' "
            SQLCommand(conn, rs, query)
            While rs.EOF = False
                query = "update masterbarang set statusopenitem = 0 where masterbarang_id = '" & Replace(rs("masterbarang_id").Value & "", "'", "''") & "' "
                conn.Execute(query)

                query = "delete from openitem where masterbarang_id = '" & Replace(rs("masterbarang_id").Value & "", "'", "''") & "' "
                conn.Execute(query)

                rs.Move(1)
            End While

            ' Each cup product gets a fresh ID from Generate_ID. The VALUES list is positional, so
            ' it must match MasterBarang's column order and count.
            query = "INSERT INTO MasterBarang VALUES('" & Generate_ID(conn, "MasterBarang") & _
                "','Cup [R]','','Cup','','','PCS',0,0,0,0,0,0,0, '105;105;105',0,1,1,0,0,0,0,1)"
            conn.Execute(query)

            query = "INSERT INTO MasterBarang VALUES('" & Generate_ID(conn, "MasterBarang") & _
                "','Cup [L]','','Cup','','','PCS',0,0,0,0,0,0,0, '105;105;105',0,1,1,0,0,0,0,1)"
            conn.Execute(query)

            ' The date and time parts are not zero-padded. The fifth of March gives month 3 and
            ' day 5, and 9:05:07 gives "9:5:7".
            Dim tanggal As String = Now.Year & "-" & Now.Month & "-" & Now.Day
            Dim waktu As String = Now.Hour & ":" & Now.Minute & ":" & Now.Second
            query = "INSERT INTO LOG VALUES (" & Generate_DetailID(conn, "LOG") & ",'HO','','" & _
                tanggal & "','" & waktu & "','HO','1')"
            conn.Execute(query)

            ' The product is inserted only when no product has this exact name, so it is not added
            ' twice.
            query = "select * from masterbarang where nama = '120% Sugar' "
            SQLCommand(conn, rs, query)
            If rs.EOF = True Then
                query = "INSERT INTO MasterBarang VALUES('" & Generate_ID(conn, "MasterBarang") & _
                            "','120% Sugar','','Sugar','','','PAK',0,0,0,0,0,0,0, '105;105;105',0,1,0,0,0,0,0,0)"
                conn.Execute(query)
            End If

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' The list is cleared first, so Add_Combo can be called again without duplicating table
    ''' numbers.
    ''' </summary>
    Sub Add_Combo()
        Dim rs As ADODB.Recordset = New ADODB.Recordset

        ComboMejaBaru.Items.Clear()

        query = "SELECT Nomor FROM Meja ORDER BY Nomor "
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            ComboMejaBaru.Items.Add(rs("Nomor").Value)
            rs.Move(1)
        End While
    End Sub
    ''' <summary>
    ''' The typed code is matched against either PASSWORD or NoID. The first matching row fills
    ''' KaryawanID, nama, level and user, and then the rights for that level are loaded. After a
    ''' warning, it returns False on an empty code or when no user matches.
    ''' </summary>
    Private Function Set_Password() As Boolean
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        Dim rs2 As ADODB.Recordset = New ADODB.Recordset

        If IP(TextPassword.Text) = "" Then
            WarningMsgBox("Please input a password")
            Set_Password = False
            Exit Function
        End If

        ' The user name is aliased as 'User' so it does not clash with Karyawan.Nama. The LEFT
        ' JOIN keeps users who have no Karyawan row.
        query = "SELECT [User].Nama 'User', Level, [User].Karyawan_ID, Karyawan.Nama FROM [User] LEFT JOIN Karyawan ON [User].Karyawan_ID = Karyawan.Karyawan_ID WHERE [PASSWORD] = '" & Replace(IP(TextPassword.Text), "'", "''") & "' " & _
                "OR NoID = '" & Replace(IP(TextPassword.Text), "'", "''") & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = True Then
            WarningMsgBox("Cound not find the user or wrong password")
            Set_Password = False
            Exit Function
        Else
            KaryawanID = IP(rs("Karyawan_ID").Value)
            nama = IP(rs("Nama").Value)
            level = IP(rs("Level").Value)
            user = IP(rs("User").Value)

            query = "SELECT * FROM UserLevel WHERE Level = '" & Replace(level, "'", "''") & "' "
            SQLCommand(conn, rs2, query)
            If rs2.EOF = False Then
                ' SetNama reads Karyawan_ID from rs again; rs still sits on the matched user row.
                userLevel.InputValue(rs2)
                userLevel.SetNama(IP(rs("Karyawan_ID").Value), nama, user)
            Else
                ' With no UserLevel row, the names and level are cleared, but the login still
                ' returns True.
                userLevel.SetNama("", "", "")
                userLevel.level = ""
            End If
        End If

        ' Each login shows the cashier button again; the order paths hide it for a user without the cashier right.
        ButtonKasir.Visible = True
        Set_Password = True

    End Function
    ''' <summary>
    ''' Clears the whole entry, while ButtonLDel removes only the last digit.
    ''' </summary>
    Private Sub ButtonLBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLBatal.Click
        TextPassword.Text = ""
    End Sub

    ''' <summary>
    ''' The digit buttons only append, and nothing limits the length. Set_Password reads the text
    ''' when an order starts.
    ''' </summary>
    Private Sub ButtonL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL1.Click
        TextPassword.Text = TextPassword.Text & "1"
    End Sub

    Private Sub ButtonL2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL2.Click
        TextPassword.Text = TextPassword.Text & "2"
    End Sub

    Private Sub ButtonL3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL3.Click
        TextPassword.Text = TextPassword.Text & "3"
    End Sub

    Private Sub ButtonL4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL4.Click
        TextPassword.Text = TextPassword.Text & "4"
    End Sub

    Private Sub ButtonL5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL5.Click
        TextPassword.Text = TextPassword.Text & "5"
    End Sub

    Private Sub ButtonL6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL6.Click
        TextPassword.Text = TextPassword.Text & "6"
    End Sub

    Private Sub ButtonL7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL7.Click
        TextPassword.Text = TextPassword.Text & "7"
    End Sub

    Private Sub ButtonL8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL8.Click
        TextPassword.Text = TextPassword.Text & "8"
    End Sub

    Private Sub ButtonL9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL9.Click
        TextPassword.Text = TextPassword.Text & "9"
    End Sub

    Private Sub ButtonL0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL0.Click
        TextPassword.Text = TextPassword.Text & "0"
    End Sub

    Private Sub ButtonLDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLDel.Click
        ' The length check guards Remove, which would throw for index −1 on an empty string. For
        ' example, "123" becomes "12".
        If TextPassword.Text.Length > 0 Then _
            TextPassword.Text = TextPassword.Text.Remove(TextPassword.Text.Length - 1, 1)
    End Sub

    ''' <summary>
    ''' When tables are defined, each press shows the table chooser and moves to the next level.
    ''' When there are none, it asks for a login and starts a direct dine-in order.
    ''' </summary>
    Private Sub ButtonDineIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDineIn.Click
        Dim rs As ADODB.Recordset = New ADODB.Recordset

        query = "select * from Meja "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            PanelOption.Visible = False
            PanelPilih.Visible = True

            ' The next level is the smallest Level greater than the current one, compared by the
            ' database on the column's type. At the highest level no row comes back, and the Else
            ' wraps to the lowest. For example, with levels 1, 2 and 3, a press at 3 returns to 1.
            query = "select top 1 level from meja where level > '" & Replace(IP(TextLevel.Text), "'", "''") & "' " & _
                "order by level "
            SQLCommand(conn, rs, query)
            If rs.EOF = False Then
                TextLevel.Text = rs("level").Value
                Display_MejaLevel(TextLevel.Text)
            Else
                query = "select top 1 level from meja order by level "
                SQLCommand(conn, rs, query)
                ' No EOF check is needed here, because the first query already found at least one
                ' Meja row.
                TextLevel.Text = rs("level").Value
                Display_MejaLevel(TextLevel.Text)
            End If
        Else
            ' Set_Password must succeed before Input_DirectOrder runs. A failed login leaves the
            ' screen as it is.
            If Not Set_Password() Then Exit Sub
            LabelDineIn.Text = "Dine In"
            Input_DirectOrder()
        End If


    End Sub

    Private Sub ButtonKembali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKembali.Click
        PanelOption.Visible = True
        PanelPilih.Visible = False
    End Sub

    Private Sub PanelLevel_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelLevel.VisibleChanged
        ' Redraws the tables each time the panel is shown, so the table status is current. Hiding
        ' the panel does nothing.
        If PanelLevel.Visible = True Then Display_MejaLevel(TextLevel.Text)
    End Sub

    Private Sub Display_MejaLevel(ByVal levelMeja As String)
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        Dim rs2 As ADODB.Recordset = New ADODB.Recordset

        ' Disposing a control removes it from PanelMeja.Controls, so index 0 is always the next
        ' one left. A For Each loop would change the collection while walking it.
        While PanelMeja.Controls.Count > 0
            PanelMeja.Controls(0).Dispose()
        End While

        query = "select * from Meja where Level = '" & Replace(levelMeja, "'", "''") & "' "
        SQLCommand(conn, rs, query)
        ' Each table runs its own Transaksi query. A table with any unfinished (StatusSelesai = 0)
        ' transaction is drawn as active, and that transaction recordset is passed along.
        While rs.EOF = False
            '-> Query buat check meja apakah meja masih aktif/ada transaksi
            query = "select * from Transaksi where Meja_ID = '" & Replace(rs("Meja_ID").Value & "", "'", "''") & "' " & _
                "and StatusSelesai = 0 "
            SQLCommand(conn, rs2, query)
            If rs2.EOF = False Then
                Create_MejaAktif(rs, rs2)
            Else
                Create_MejaTidakAktif(rs)
            End If
            rs.Move(1)
        End While
    End Sub


End Class
