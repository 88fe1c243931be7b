Imports System.IO

Public Class FormSynchron

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal fMain As FormMain)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        frmMain = fMain
        conn = frmMain.conn
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    Private dtDetail As New System.Windows.Forms.DataGridTableStyle
    Dim conn As ADODB.Connection
    Dim frmMain As FormMain
    Dim query As String = ""
    Dim rs1 As New ADODB.Recordset
    Dim rs2 As New ADODB.Recordset
    Dim rs3 As New ADODB.Recordset
    Dim rs4 As New ADODB.Recordset
 
    Private Sub FormSynchron_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lihat_Data()
    End Sub

    ''' <summary>
    ''' Shows the 30 latest SYNCHRON log entries, newest first. Style 108 turns Jam into hh:mm:ss
    ''' text.
    ''' </summary>
    Sub Lihat_Data()
        Dim ds As New DataSet()
        ds.Clear()
        DataGridLog.TableStyles.Clear()

        query = "SELECT TOP 30 Activity, Nama, Tanggal, CONVERT(VARCHAR(8),Jam,108) Jam FROM LOG " & _
        "WHERE Modul = 'SYNCHRON' ORDER BY TANGGAL DESC, JAM DESC "
        Dim myDa As New SqlClient.SqlDataAdapter(query, myConn)
        myDa.Fill(ds, "LOG")
        DataGridLog.DataSource = ds
        DataGridLog.DataMember = "LOG"

        Dim tsL As New DataGridTableStyle()
        tsL.MappingName = "LOG"
        tsL.PreferredRowHeight = 12

        Dim cs1 As New MultiLineColumn
        With cs1
            .MappingName = "Activity"
            .HeaderText = "Activity"
            .TextBox.Multiline = True
            .TextBox.WordWrap = True
            .Width = 400
        End With
        tsL.GridColumnStyles.Add(cs1)

        Dim cs2 As New MultiLineColumn
        With cs2
            .MappingName = "Nama"
            .HeaderText = "Nama"
            .Width = 90
        End With
        tsL.GridColumnStyles.Add(cs2)

        Dim cs3 As New DataGridTextBoxColumn
        With cs3
            .MappingName = "Tanggal"
            .HeaderText = "Tanggal"
            .Width = 80
        End With
        tsL.GridColumnStyles.Add(cs3)

        Dim cs4 As New DataGridTextBoxColumn
        With cs4
            .MappingName = "Jam"
            .HeaderText = "Jam"
            .Width = 70
        End With
        tsL.GridColumnStyles.Add(cs4)

        DataGridLog.TableStyles.Clear()
        DataGridLog.TableStyles.Add(tsL)
        Set_Color_Grid(tsL)
        DataGridLog.Invalidate()
    End Sub

    ''' <summary>
    ''' Chooses where the workbook goes, creates its three sheets, exports, logs the run, then opens
    ''' either the folder or a mail compose window.
    ''' </summary>
    Private Sub ButtonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        Dim kirim As Boolean = False
        If AskMsgBox("Do you to send to email?") Then kirim = True
        Me.Cursor = Cursors.WaitCursor
        Dim conX As New ADODB.Connection
        Dim path As String = ""

        ' The file name comes from the start date only, without zero padding. For example, 5 March
        ' becomes "5-3-", then the year, then ".xls".
        path = path & DateDari.Value.Day & "-" & DateDari.Value.Month & "-" & DateDari.Value.Year & ".xls"
        ' When mailing, the file stays relative to the working folder so it can be attached from
        ' there.
        If kirim Then
            If Dir(Directory.GetCurrentDirectory() & "\" & path) <> "" Then
                Try
                    Kill(path)
                Catch ex As Exception
                    ShowMsgBox("File is begin used! Stop Process copying the Excel!")
                    Return
                End Try
            End If
        Else
            If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A length of 3 is a drive root such as C:\, which already ends with a backslash.
                If FolderBrowserDialog1.SelectedPath.Length = 3 Then
                    path = FolderBrowserDialog1.SelectedPath & path
                Else
                    path = FolderBrowserDialog1.SelectedPath & "\" & path
                End If

                If Dir(path) <> "" Then
                    If Not AskMsgBox("File " & path & " is existed. Do you want to delete the file?") Then
                        Return
                    Else
                        Try
                            Kill(path)
                        Catch ex As Exception
                            ShowMsgBox("File is begin used! Stop Process copying the Excel!")
                            Return
                        End Try
                    End If
                End If
            Else
                Return
            End If
        End If

        conX = New ADODB.Connection
        ' Opening Jet with Excel 8.0 on a missing file creates the workbook, and each CREATE TABLE
        ' becomes a sheet. An existing file was deleted above so the sheets start fresh.
        conX.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Extended Properties=Excel 8.0;" & _
            "Data Source=" & path
        conX.Open()

        'CREATE CASHIER TABLE
        query = "CREATE TABLE SLPOSA (" & vbTab & "StoreCode" & vbTab & vbTab & "memo, TransDate" & vbTab & vbTab & "memo, " & _
            "ProdCode" & vbTab & vbTab & "memo, CatName" & vbTab & vbTab & "memo, " & _
            "TransQty" & vbTab & vbTab & "Double, TransBruto" & vbTab & "Double, " & _
            "DiscPrice" & vbTab & vbTab & "Double, FgSls" & vbTab & vbTab & vbTab & "memo, " & _
            "SalesNo" & vbTab & vbTab & "memo, Covers" & vbTab & vbTab & "Double, " & _
            "FOCType" & vbTab & vbTab & "Double, ReceiptNo" & vbTab & vbTab & "memo, " & _
            "POSID" & vbTab & vbTab & vbTab & "memo, TableNo" & vbTab & vbTab & "memo, " & _
            "TransSeq" & vbTab & vbTab & "Double, [Group]" & vbTab & "    memo, " & _
            "Department    memo " & _
            ") "
        conX.Execute(query)

        'CREATE CASHIER PAYMENT TABLE
        query = "CREATE TABLE SLPOSB (" & vbTab & "StoreCode" & vbTab & vbTab & "memo, TransDate" & vbTab & vbTab & "memo, " & _
            "PaymentType" & vbTab & "memo, TransBruto" & vbTab & "Double, " & _
            "DiscPrice" & vbTab & vbTab & "Double, ServCharge" & vbTab & "Double, " & _
            "GovTax" & vbTab & vbTab & "Double, TransNetto" & vbTab & "Double, " & _
            "SalesNo" & vbTab & vbTab & "memo, Covers" & vbTab & vbTab & "Double, " & _
            "FOCType" & vbTab & vbTab & "Double, ReceiptNo" & vbTab & vbTab & "memo, " & _
            "POSID" & vbTab & "        memo, TableNo       memo, " & _
            "TransSeq" & vbTab & vbTab & "Double " & _
            ") "
        conX.Execute(query)

        'CREATE CASHIER CATEGORY TABLE
        query = "CREATE TABLE SLPOSC (" & vbTab & "GroupCode" & vbTab & vbTab & "    memo, GroupName" & vbTab & vbTab & "    memo, " & _
            "DepartmentCode" & vbTab & "memo, DepartmentName" & vbTab & "memo " & _
        ") "
        conX.Execute(query)

        Kirim_Data(conX)

        ' The log row is written only after the export has finished.
        Insert_Log(conn, DateDari.Text & " - " & DateSampai.Text, My.Forms.FormMain.userLevel.nama, "SYNCHRON", DateDari.Text)

        conX.Close()
        Me.Cursor = Cursors.Default

        If Not kirim Then
            Process.Start("explorer.exe", FolderBrowserDialog1.SelectedPath)
        Else
            Dim subject As String = "Report " & DateDari.Text & " - " & DateSampai.Text & " ["
            query = "SELECT * FROM BRANCH "
            SQLCommand(conn, rs1, query)
            If Not rs1.EOF Then
                subject = subject & (rs1.Fields("NAME").Value & " : " & rs1.Fields("ADDRESS").Value & "] ")
            End If
            ' Double quotes are removed because the subject sits inside the double-quoted -compose
            ' argument.
            subject = subject.Replace(Chr(34), "")

            Dim mailCmd As String
            Try
                mailCmd = "C:\Program Files (x86)\Mozilla Thunderbird\thunderbird.exe "
                Shell(mailCmd & " -compose " & Chr(34) & "to='',subject='" & subject & _
                        "',body='" & subject & "',attachment=" & Directory.GetCurrentDirectory() & "\" & path & Chr(34), AppWinStyle.MinimizedFocus)
            Catch ex As Exception
                ' Shell throws when the executable is not found, so the second install location is
                ' tried next.
                Try
                    mailCmd = "C:\Program Files\Mozilla Thunderbird\thunderbird.exe "
                    Shell(mailCmd & " -compose " & Chr(34) & "to='',subject='" & subject & _
                         "',body='" & subject & "',attachment=" & Directory.GetCurrentDirectory() & "\" & path & Chr(34), AppWinStyle.MinimizedFocus)
                Catch ex2 As Exception
                    ShowMsgBox("Please install Thunderbird mail. If so, please re-install to default location (eg : C:\Program Files\Mozilla Thunderbird\thunderbird.exe")
                End Try
            End Try
        End If
        ' Refreshes the grid so this run's log row shows.
        Lihat_Data()
    End Sub

    ''' <summary>
    ''' Rebuilds the staging rows for every finished sale whose TANGGALOUT date falls in the chosen
    ''' range, with both ends included. Each row is written with the same statement to the SQL
    ''' Server tables and to the workbook sheets.
    ''' </summary>
    Sub Kirim_Data(ByVal connX As ADODB.Connection)
        ' SLPOSC is emptied once per run, so the group list holds only the groups seen in this
        ' run.
        query = "DELETE FROM SLPOSC "
        conn.Execute(query)

        Dim cust As String
        Dim lanjut As Boolean
        Dim box As Barang
        Dim scode As String 'Barang
        Dim disc As Double 'TransaksiDetail
        Dim qty As Double 'TransaksiDetail
        Dim Price As Double 'TransaksiDetail
        Dim Nama As String 'Barang
        Dim FOC As Integer 'TransaksiDetail
        query = "SELECT * FROM TRANSAKSI T " & _
                "WHERE T.STATUSSELESAI = 1 " & _
                "AND CONVERT(VARCHAR(10),TANGGALOUT, 20) >= '" & Format_Date(DateDari.Value) & "' " & _
                "AND CONVERT(VARCHAR(10),TANGGALOUT, 20) <= '" & Format_Date(DateSampai.Value) & "' " & _
                "ORDER BY TRANSAKSI_ID "

        SQLCommand(conn, rs1, query)
        Dim totP As Double
        Dim tot, vTot As Double
        Dim discpot, nilpot, svc, ppn, node As Double
        Dim jmlx As Double
        Dim memo As String
        Dim jmlp As String
        Dim fc As Integer
        While Not rs1.EOF
            cust = Cari_Nama(conn, "MEJA", "NOMOR", rs1.Fields("MEJA_ID").Value)
            lanjut = True

            ' Old SLPOSA and SLPOSB rows for this sale are removed first, so re-running an
            ' overlapping range replaces rows instead of duplicating them.
            query = "DELETE FROM SLPOSA WHERE SALESNO = '" & rs1.Fields("TRANSAKSI_ID").Value & "' "
            conn.Execute(query)
            query = "DELETE FROM SLPOSB WHERE SALESNO = '" & rs1.Fields("TRANSAKSI_ID").Value & "' "
            conn.Execute(query)

            query = "SELECT * FROM TRANSAKSIDETAIL WHERE TRANSAKSI_ID = '" & rs1.Fields("TRANSAKSI_ID").Value & "' AND JUMLAH <> 0 "
            SQLCommand(conn, rs2, query)
            ' A sale with no nonzero detail lines gets no payment rows either.
            If rs2.EOF Then lanjut = False
            While Not rs2.EOF

                box = New Barang(conn, rs2.Fields("BARANG_ID").Value, 0)
                scode = box.Barcode

                qty = IA(rs2.Fields("jumlah").Value)
                Price = IA(rs2.Fields("harga").Value)
                ' A negative quantity also flips the price sign. For example, -2 at 10,000 is
                ' written with price -10,000.
                If qty < 0 Then
                    Price = Price * -1
                End If
                FOC = IA(rs2.Fields("statusfoc").Value)
                disc = IA(rs2.Fields("diskon").Value)
                Nama = box.Nama

                'jika paket
                query = "select statuspaket from masterbarang where masterbarang_id = '" & box.MasterBarang_ID & "' "
                SQLCommand(conn, rs3, query)
                ' For a set menu, the first visible main component, by TransaksiPaketDetail_ID,
                ' replaces the name, code, quantity, price, FOC flag and discount of the parent
                ' line.
                If IA(rs3.Fields("statuspaket").Value) = 1 Then
                    query = "select nama, barcode, td.jumlah, td.harga, diskon, statusfoc from TransaksiPaketDetail td " & _
                    "left join barang on td.barang_id = barang.barang_id " & _
                    "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                    "where transaksidetail_id = '" & rs2.Fields("transaksidetail_id").Value & "' " & _
                    "and statusvisible = 1 and statusmain = 1 " & _
                    "order by TransaksiPaketDetail_ID "
                    SQLCommand(conn, rs3, query)
                    If Not rs3.EOF Then
                        Nama = IP(rs3.Fields("nama").Value)
                        scode = IP(rs3.Fields("barcode").Value)

                        qty = Angka(IA(rs3.Fields("jumlah").Value))

                        Price = Angka(IA(rs3.Fields("harga").Value))
                        If qty < 0 Then
                            Price = Price * -1
                        End If
                        FOC = IA(rs3.Fields("statusfoc").Value)
                        disc = Angka(IA(rs3.Fields("diskon").Value))
                    End If
                End If

                ' DiscPrice is the discount percent applied to the price; 10 on 50,000 gives
                ' 5,000. ReceiptNo is the sale id, a dot and the split number, and it is what
                ' links SLPOSA to SLPOSB below.
                query = "INSERT INTO SLPOSA VALUES ('" & GID & "','" & Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "") & "','" & _
                        SqlText(scode) & "','" & SqlText(Nama) & "'," & _
                        qty & "," & Price & "," & disc / 100 * Price & ",'Y','" & rs1.Fields("TRANSAKSI_ID").Value & "'," & _
                        IA(rs1.Fields("JUMLAHORANG").Value) & "," & FOC & ",'" & rs1.Fields("TRANSAKSI_ID").Value & "." & rs2.Fields("NOSPLIT").Value & "','" & _
                        rs1.Fields("NOMESIN").Value & "','" & SqlText(cust) & "',1,'" & Grup_ID(box.Grup) & "','000')"

                conn.Execute(query)
                connX.Execute(query)
                'Grup
                query = "SELECT * FROM SLPOSC WHERE GROUPNAME = '" & SqlText(box.Grup) & "' "
                SQLCommand(conn, rs3, query)
                If rs3.EOF Then
                    query = "INSERT INTO SLPOSC VALUES ('" & Grup_ID(box.Grup) & "','" & SqlText(box.Grup) & "','000','')"
                    conn.Execute(query)
                    connX.Execute(query)
                End If

                'varian
                query = "select td.jumlah, td.barang_id, harga, diskon, statusfoc from TransaksiPaketDetail td " & _
                "left join barang on td.barang_id = barang.barang_id " & _
                "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                "where transaksidetail_id = '" & rs2.Fields("transaksidetail_id").Value & "' " & _
                "and TRANSAKSI_ID = '" & rs1.Fields("TRANSAKSI_ID").Value & "' " & _
                "and statusvisible = 1 and harga <> 0 and statusmain <> 1 "
                SQLCommand(conn, rs3, query)
                While Not rs3.EOF
                    box = New Barang(conn, rs3.Fields("BARANG_ID").Value, 0)
                    query = "INSERT INTO SLPOSA VALUES ('" & GID & "','" & Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "") & "','" & _
                        SqlText(box.Barcode) & "','" & SqlText(box.Nama) & "'," & _
                        IA(rs3.Fields("JUMLAH").Value) & "," & IA(rs3.Fields("harga").Value) & "," & _
                        IA(rs3.Fields("DISKON").Value) / 100 * IA(rs3.Fields("harga").Value) & ",'Y','" & rs1.Fields("TRANSAKSI_ID").Value & "'," & _
                        IA(rs1.Fields("JUMLAHORANG").Value) & "," & IA(rs3.Fields("STATUSFOC").Value) & ",'" & rs1.Fields("TRANSAKSI_ID").Value & "." & rs2.Fields("NOSPLIT").Value & "','" & _
                        rs1.Fields("NOMESIN").Value & "','" & SqlText(cust) & "',1,'" & Grup_ID(box.Grup) & "','000')"
                    conn.Execute(query)
                    connX.Execute(query)
                    query = "SELECT * FROM SLPOSC WHERE GROUPNAME = '" & SqlText(box.Grup) & "' "
                    ' rs4 is used because rs3 is still being walked by the enclosing loop.
                    SQLCommand(conn, rs4, query)
                    If rs4.EOF Then
                        query = "INSERT INTO SLPOSC VALUES ('" & Grup_ID(box.Grup) & "','" & SqlText(box.Grup) & "','000','')"
                        conn.Execute(query)
                        connX.Execute(query)
                    End If
                    rs3.Move(1)
                End While
                rs2.Move(1)
            End While

            If lanjut Then
                query = "SELECT TRANSAKSI_ID, NOSPLIT, TIPEPEMBAYARAN, SUM(JUMLAHBAYAR) JUMLAHBAYAR FROM PEMBAYARAN WHERE TRANSAKSI_ID = '" & rs1.Fields("TRANSAKSI_ID").Value & "' " & _
                "GROUP BY TRANSAKSI_ID, NOSPLIT, TIPEPEMBAYARAN ORDER BY NOSPLIT "
                SQLCommand(conn, rs2, query)
                ' -1 never matches a split number read from the data, so the first payment row
                ' always loads the receipt totals.
                totP = -1
                'jika foc
                If rs2.EOF Then
                    query = "INSERT INTO SLPOSB VALUES ('" & GID & "','" & Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "") & "','" & _
                        "FOC',0,0,0,0,0,'" & rs1.Fields("TRANSAKSI_ID").Value & "','" & rs1.Fields("TRANSAKSI_ID").Value & ".0','" & rs1.Fields("NOMESIN").Value & "',1)"
                    conn.Execute(query)
                    query = "INSERT INTO SLPOSB VALUES ('" & GID & "','" & Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "") & "','" & _
                        "FOC',0,0,0,0,0,'" & rs1.Fields("TRANSAKSI_ID").Value & "'," & IA(rs1.Fields("JUMLAHORANG").Value) & _
                        ",1,'" & rs1.Fields("TRANSAKSI_ID").Value & ".0','" & IP(rs1.Fields("NOMESIN").Value) & "','" & SqlText(cust) & "',1)"
                    connX.Execute(query)
                End If

                While Not rs2.EOF
                    discpot = 0
                    nilpot = 0
                    ' Receipt gross and discount are loaded only on the first payment row of each
                    ' split. Later payment types of the same split get 0, so the discount is
                    ' counted once per receipt.
                    If totP <> IA(rs2.Fields("NOSPLIT").Value) Then
                        'utk bandingkan jika dari 1 kwitansi menjadi bbrp recspayment utk hitung disc
                        query = "SELECT SUM(TRANSBRUTO), SUM(DISCPRICE) FROM SLPOSA WHERE RECEIPTNO = '" & rs2.Fields("TRANSAKSI_ID").Value & "." & rs2.Fields("NOSPLIT").Value & "' "
                        SQLCommand(conn, rs3, query)
                        If Not rs3.EOF Then
                            discpot = IA(rs3.Fields(0).Value)
                            nilpot = IA(rs3.Fields(1).Value)
                        End If
                        totP = IA(rs2.Fields("NOSPLIT").Value)
                    End If
                    vTot = IA(rs2.Fields("JUMLAHBAYAR").Value)
                    ppn = 0
                    tot = 0
                    ' A zero payment amount falls back to receipt gross minus discount.
                    If vTot = 0 Then vTot = discpot - nilpot
                    ' Tax is taken out first and service second. For example, 110 with PPN1 10
                    ' gives 100 net and 10 tax; with SERVICE 5 that 100 splits into about 95.24
                    ' and 4.76 service.
                    If IA(rs1.Fields("PPN1").Value) <> 0 Then
                        ppn = vTot / (1 + (IA(rs1.Fields("PPN1").Value) / 100))
                        tot = ppn * (IA(rs1.Fields("PPN1").Value) / 100)
                    Else
                        ppn = vTot
                    End If
                    svc = 0
                    node = 0
                    If IA(rs1.Fields("SERVICE").Value) <> 0 Then
                        svc = ppn / (1 + (IA(rs1.Fields("SERVICE").Value) / 100))
                        node = svc * (IA(rs1.Fields("SERVICE").Value) / 100)
                    Else
                        svc = ppn
                    End If
                    fc = 0
                    jmlx = 0
                    memo = ""
                    cust = ""
                    ' A payment type starting with FOC, in any case, sets the FOC flag.
                    If rs2.Fields("TIPEPEMBAYARAN").Value.ToString.ToUpper.IndexOf("FOC") = 0 Then fc = 1

                    query = "SELECT MEJA_ID, JUMLAHORANG, nomesin FROM TRANSAKSI WHERE TRANSAKSI_ID = '" & rs2.Fields("TRANSAKSI_ID").Value & "' "
                    SQLCommand(conn, rs3, query)
                    If Not rs3.EOF Then
                        jmlx = IA(rs3.Fields("JUMLAHORANG").Value)
                        memo = IP(rs3.Fields("NOMESIN").Value)
                        cust = Cari_Nama(conn, "MEJA", "NOMOR", rs3.Fields("MEJA_ID").Value)
                    End If

                    jmlp = rs2.Fields("TIPEPEMBAYARAN").Value
                    ' Payment type is cut to its first 20 characters.
                    If jmlp.Length > 20 Then jmlp = jmlp.Substring(0, 20)
                    query = "INSERT INTO SLPOSB VALUES ('" & GID & "','" & Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "") & "','" & _
                        SqlText(jmlp) & "'," & svc + nilpot & "," & nilpot & "," & node & "," & tot & "," & vTot & ",'" & rs1.Fields("TRANSAKSI_ID").Value & "','" & rs1.Fields("TRANSAKSI_ID").Value & "." & rs2.Fields("NOSPLIT").Value & "','" & rs1.Fields("NOMESIN").Value & "',1)"
                    conn.Execute(query)
                    query = "INSERT INTO SLPOSB VALUES ('" & GID & "','" & Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "") & "','" & _
                        SqlText(jmlp) & "'," & svc + nilpot & "," & nilpot & "," & node & "," & tot & "," & vTot & ",'" & rs1.Fields("TRANSAKSI_ID").Value & "'," & jmlx & "," & fc & ",'" & rs1.Fields("TRANSAKSI_ID").Value & "." & rs2.Fields("NOSPLIT").Value & "','" & SqlText(memo) & "','" & SqlText(cust) & "',1)"
                    connX.Execute(query)
                    rs2.Move(1)
                End While
            End If
            rs1.Move(1)
        End While
       
    End Sub

    ''' <summary>
    ''' Returns GID, a dash and the 1-based position of the group in the grup table; the third row
    ''' gives GID &amp; "-3". Returns "" when the name is not found. The query has no ORDER BY, so
    ''' the number follows the row order the server returns.
    ''' </summary>
    Private Function Grup_ID(ByVal Grup As String) As String
        ' A local recordset is used because the caller is still iterating rs2 and rs3.
        Dim rs As New ADODB.Recordset
        Dim i As Integer
        i = 1
        query = "select * from grup "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            If rs.Fields("grup").Value = Grup Then Exit While
            rs.Move(1)
            i = i + 1
        End While
        If rs.EOF Then
            Return ""
        Else
            Return GID & "-" & i
        End If
    End Function

    ''' <summary>
    ''' Doubles single quotes for use inside a quoted SQL literal: O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
End Class
