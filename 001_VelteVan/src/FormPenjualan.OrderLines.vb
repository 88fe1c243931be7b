' Handles the order lines of a point-of-sale form: choosing a line in the grid, adding a line,
' notes, free-of-charge and void or refund. A grid click puts the chosen line's id in TextID, and
' the Notes, FOC and Void handlers then act on that id. TextIDC holds the transaction id and is
' written into every inserted row. All handlers share the form's query field and conn connection.
' After FOC, void or refund, Fill_TransaksiDetail is called with TextIDC so the grid is rebuilt
' from the database.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    Private Sub ButtonNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNotes.Click
        ' Nothing happens unless a line is chosen. The numeric panels are hidden so that only the
        ' notes panel and keyboard show.
        If Not TextID.Text = "" Then
            Dim rs As New ADODB.Recordset
            PanelNumpad.Visible = False
            PanelDigit.Visible = False
            PanelNotes.Visible = True
            PanelKey.Visible = True
            ' Loads the stored note of the selected line for editing; with no such line the box is
            ' left as it is.
            query = "select catatan from transaksidetail where transaksidetail_id = '" & Replace(IP(TextID.Text), "'", "''") & "' "
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                TextNotes.Text = IP(rs("catatan").Value)
            End If
        End If
    End Sub

    Private Sub ButtonKasir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKasir.Click
        ' Hides the menu and every input panel, then passes the table label text to Set_Kasir.
        PanelMenu.Visible = False
        PanelKasir.Visible = True
        PanelNumpad.Visible = False
        PanelKey.Visible = False
        Set_Kasir(LabelMeja.Text)
    End Sub

    Private Sub ButtonBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatal.Click
        Call Call_Batal()
    End Sub

    ''' <summary>
    ''' Clearing TextID drops the chosen line, so FOC and Void exit at once and Notes does nothing
    ''' until another grid row is clicked.
    ''' </summary>
    Private Sub Call_Batal()
        TextID.Text = ""
        TextJumlahPilih.Text = ""
        TextNotesPilih.Text = ""
        LabelJumlah.Text = ""
        LabelPilihan.Text = ""
        LabelHarga.Text = ""
    End Sub

    ''' <summary>
    ''' Adds one line under the id tdetailid for the item named in TextFoodPilih, always with
    ''' quantity 1. A package item also gets one TransaksiPaketDetail row per component, each linked
    ''' back to tdetailid and to the transaction in TextIDC.
    ''' </summary>
    Private Sub Masuk_Detail(ByVal tdetailid As String)
        Dim barangdetail As Barang
        Dim detailX, tglX As String
        Dim rs As New ADODB.Recordset

        Dim catatanc, barang_id, nmbarangX, jenistrsX As String
        Dim openitemX As Boolean
        Dim xstatusopen As Integer

        catatanc = ""
        barang_id = ""
        jenistrsX = "Barang"
        nmbarangX = IP(TextFoodPilih.Text)
        openitemX = False
        ' A " *" after the first character marks an open item, which is passed to the Barang
        ' constructor. For example, "Teh *" gives index 3, so openitemX is True. A name that
        ' starts with " *" gives 0 and does not count.
        If IP(TextFoodPilih.Text).ToString.IndexOf(" *") > 0 Then
            openitemX = True
        End If
        LabelJumlahPilih.Text = "1"
        catatanc = Replace(TextIDC.Text, "'", "''")

        barangdetail = New Barang(nmbarangX, conn, openitemX)
        barang_id = barangdetail.Barang_ID
        If barangdetail.StatusPaket = 0 Then
            jenistrsX = "Paket"
        End If

        ' Builds the date and time from separate parts with no zero padding, so single-digit
        ' months, days, hours and so on appear as one digit.
        tglX = Now.Year & "-" & Now.Month & "-" & Now.Day
        detailX = Now.Hour & ":" & Now.Minute & ":" & Now.Second

        ' The insert is positional, so the values must follow the table's column order. Going by
        ' the refund insert below, that order is id, barang_id, quantity, price, discount 0,
        ' notes, an empty nosplit, timestamp, then statuscetak, statusselesai and statusfoc all 0,
        ' then the transaction id.
        query = "INSERT INTO transaksidetail VALUES ('" & Replace(tdetailid & "", "'", "''") & "','" & _
        Replace(barang_id & "", "'", "''") & "'," & _
        IA(LabelJumlahPilih.Text) & "," & _
        barangdetail.HargaJual & "," & _
        "0,'" & _
        Replace(IP(TextNotesPilih.Text), "'", "''") & "','','" & _
        tglX & " " & _
        detailX & "'," & _
        "0,0,0," & _
        "'" & catatanc & "'" & _
        ")"

        conn.Execute(query)

        ' For a package (StatusPaket 1), reads the component rows of the package whose master item
        ' has the same name as the line just added.
        If barangdetail.StatusPaket = 1 Then
            query = "select pd.jumlah, pd.statusvisible, pd.statuschange, pd.statusmain, " & _
            "md.nama, md.HargaJual, md.statusopenitem, pd.paket_id " & _
            "from paketdetail pd " & _
            "left join paket on pd.paket_id = paket.paket_id " & _
            "left join masterbarang md on pd.masterbarang_id = md.masterbarang_id " & _
            "left join masterbarang m on paket.masterbarang_id = m.masterbarang_id " & _
            "where m.nama = '" & Replace(nmbarangX, "'", "''") & "' "
            SQLCommand(conn, rs, query)
            While Not rs.EOF
                xstatusopen = 0
                ' Marks a component with 1 when it has a non-zero price or is an open item. For
                ' example, HargaJual 5000 gives 1, while price 0 with statusopenitem 0 gives 0.
                If IA(rs("HargaJual").Value) <> 0 Or rs("statusopenitem").Value = 1 Then
                    xstatusopen = 1
                End If
                barangdetail = New Barang(rs("nama").Value, conn, False)
                ' The column list comes from AN. The quantity is the line quantity times the
                ' component quantity, for example 1 × 2 = 2. Discount is 0 and notes are empty.
                query = "INSERT INTO TransaksiPaketDetail (" & AN(conn, "TransaksiPaketDetail") & ") VALUES ('" & _
                Replace(barangdetail.Barang_ID & "", "'", "''") & "'," & _
                IA(LabelJumlahPilih.Text) * IA(rs("jumlah").Value) & "," & _
                IA(rs("HargaJual").Value) & "," & _
                "0,'',"
                query = query & IA(rs("statusvisible").Value) & ",'" & _
                Replace(rs("statuschange").Value & "", "'", "''") & "'," & _
                IA(rs("statusmain").Value) & "," & _
                xstatusopen & ",'" & _
                Replace(rs("paket_id").Value & "", "'", "''") & "','" & _
                Replace(tdetailid & "", "'", "''") & "','" & _
                catatanc & "'," & _
                "0" & _
                ")"
                conn.Execute(query)
                ' Without this step to the next record, the loop would never reach EOF.
                rs.Move(1)
            End While
        End If

        ' Clears the notes and resets the quantity so the next added item starts from 1 with no
        ' notes.
        TextNotesPilih.Text = ""
        LabelJumlahPilih.Text = "1"

    End Sub

    Private Sub DataGridTransaksi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridTransaksi.Click
        Dim currentManager As CurrencyManager
        Dim r As DataRow
        Dim Dview As DataView
        Dim rs As New ADODB.Recordset

        ' Gets the grid's current row through its CurrencyManager. Column 6 holds the line id,
        ' column 2 the quantity and column 5 the line type.
        currentManager = BindingContext(DataGridTransaksi.DataSource, DataGridTransaksi.DataMember)
        Dview = currentManager.List

        Try
            r = Dview.Item(currentManager.Position).Row
            TextID.Text = r(6).ToString

            TextNotesPilih.Text = ""
            TextKategoriPilih.Text = ""
            PanelNotes.Visible = False
            PanelKey.Visible = False

            PanelNumpad.Visible = False
            PanelDigit.Visible = False
            PanelPaket.Visible = False

            ' The category panel is set up only when it was hidden, so an open category list is
            ' not reset.
            If PanelKategori.Visible = False Then
                PanelKategori.Visible = True
                Set_InitialKategoriFood()
            End If

            TextJumlahPilih.Text = IA(r(2).ToString)

            query = "select transaksidetail_id, statusselesai, statuscetak from transaksidetail where transaksidetail_id = '" & Replace(TextID.Text, "'", "''") & "' "
            SQLCommand(conn, rs, query)
            ' Editing panels open only for a line that is neither finished nor printed: the
            ' package panel for "Paket" lines and the numpad otherwise. If there is no matching
            ' row or any error occurs, the empty Catch swallows it and the panels stay hidden.
            If rs("statusselesai").Value = 0 And rs("statuscetak").Value = 0 Then
                If r(5).ToString = "Paket" Then
                    PanelPaket.Visible = True
                Else
                    PanelNumpad.Visible = True
                    PanelDigit.Visible = True
                End If
            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub DataGridTransaksi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridTransaksi.MouseUp
        ' Hit-tests the release point so that only a click on a cell selects that row and runs the
        ' click handler. Clicks on headers or empty space are ignored.
        Dim p As Point = New Point(e.X, e.Y)
        Dim hti As DataGrid.HitTestInfo = DataGridTransaksi.HitTest(p)
        If hti.Type = DataGrid.HitTestType.Cell Then
            Me.DataGridTransaksi.CurrentCell = New DataGridCell(hti.Row, hti.Column)
            DataGridTransaksi.Select(hti.Row)
            Call DataGridTransaksi_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridTransaksi_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridTransaksi.MouseWheel
        ' Moves focus to the grid on wheel movement.
        DataGridTransaksi.Select()
    End Sub

    Private Sub LabelNama_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelNama.Click
        PanelKey.Visible = True
        PanelKey.BringToFront()
    End Sub

    Private Sub TextCari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCari.Click
        ' Clears the category choice so that searching is by typed text, makes the box editable
        ' and brings the keyboard panel to the front. Enter then goes to EnterKeyPad.
        TextKategoriPilih.Text = ""
        TextCari.ReadOnly = False
        PanelKey.Visible = True
        PanelKey.BringToFront()
    End Sub

    Private Sub TextCari_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextCari.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call EnterKeyPad()
        End If
    End Sub

    Private Sub ButtonFOC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFOC.Click
        Dim rs As New ADODB.Recordset
        Dim formpwd As FormPassword
        If TextID.Text = "" Then
            Exit Sub
        End If

        ' Free-of-charge needs a supervisor-level password. The chosen id is first looked up as a
        ' transaksidetail id. If found, the line and its main package components (statusmain 1)
        ' are marked FOC.
        formpwd = New FormPassword(Me)
        formpwd.Level = "SPV"
        formpwd.ShowDialog()
        If formpwd.Answer Then
            query = "select transaksidetail_id from transaksidetail where transaksidetail_id = '" & Replace(TextID.Text, "'", "''") & "' "
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                If AskMsgBox("Set FREE-OF-CHARGE?") Then
                    query = "update transaksidetail set statusfoc = 1 where transaksidetail_id = '" & Replace(TextID.Text, "'", "''") & "' "
                    conn.Execute(query)
                    query = "update transaksipaketdetail set statusfoc = 1 where transaksidetail_id = '" & Replace(TextID.Text, "'", "''") & "' and statusmain = 1 "
                    conn.Execute(query)
                    TextID.Text = ""
                    Fill_TransaksiDetail(TextIDC.Text)
                    PanelPaket.Visible = False
                End If
            Else
                ' If no line has that id, it is treated as a numeric transaksipaketdetail id, so a
                ' single package component can be marked FOC. Val turns "15" into 15 and
                ' non-numeric text into 0.
                query = "select transaksipaketdetail_id from transaksipaketdetail where transaksipaketdetail_id = " & Val(TextID.Text) & " "
                SQLCommand(conn, rs, query)
                If Not rs.EOF Then
                    If AskMsgBox("Set FREE-OF-CHARGE?") Then
                        query = "update transaksipaketdetail set statusfoc = 1 where transaksipaketdetail_id = " & Val(TextID.Text) & " "
                        conn.Execute(query)
                        TextID.Text = ""
                        Fill_TransaksiDetail(TextIDC.Text)
                        PanelPaket.Visible = False
                    End If
                End If

            End If
        End If

    End Sub


    Private Sub ButtonVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVoid.Click
        Dim barang As Barang
        Dim rs1, rs2, rs3 As New ADODB.Recordset
        Dim maxrow As Integer
        Dim cm As CurrencyManager

        Dim detailX, tglX As String

        ' A line that is neither finished nor printed is deleted outright together with its
        ' package components. Otherwise, once the user agrees, a refund is written instead.
        If TextID.Text = "" Then
            Exit Sub
        End If
        query = "select barang_id, transaksidetail_id, statusselesai, statuscetak from transaksidetail where transaksidetail_id = '" & Replace(TextID.Text, "'", "''") & "' "
        SQLCommand(conn, rs1, query)
        If Not rs1.EOF Then
            If rs1("statusselesai").Value = 0 And rs1("statuscetak").Value = 0 Then
                query = "delete from transaksidetail where transaksidetail_id = '" & Replace(TextID.Text, "'", "''") & "' "
                conn.Execute(query)
                query = "delete from transaksipaketdetail where transaksidetail_id = '" & Replace(TextID.Text, "'", "''") & "' "
                conn.Execute(query)
                TextID.Text = ""
                Fill_TransaksiDetail(TextIDC.Text)
                PanelPaket.Visible = False
            Else
                If AskMsgBox("Data can not be deleted, do you want to make a refund?") Then
                    query = "select nama, namalain, grup, td.catatan, td.jumlah, td.harga " & _
                    "from transaksidetail td " & _
                    "left join barang on td.barang_id = barang.barang_id " & _
                    "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                    "where transaksidetail_id = '" & Replace(TextID.Text, "'", "''") & "' and transaksi_id = '" & Replace(TextIDC.Text, "'", "''") & "' "
                    SQLCommand(conn, rs1, query)
                    ' A line whose quantity is already negative is itself a refund and is not
                    ' refunded again.
                    If IA(rs1("jumlah").Value) < 0 Then
                        Exit Sub
                    End If
                    ' Only printed lines get refund rows. A finished but unprinted line passes the
                    ' prompt, inserts nothing, and the grid is still reloaded.
                    query = "select * from transaksidetail where statuscetak = 1 and transaksidetail_id = '" & Replace(TextID.Text, "'", "''") & "' "
                    SQLCommand(conn, rs2, query)
                    If Not rs2.EOF Then

                        barang = New Barang(conn, rs2("barang_id").Value)
                        ' Stock is reversed by recording a sale of the negated quantity, for
                        ' example 2 sold gives -2.
                        barang.AddPenjualan(-1 * IA(rs2("jumlah").Value), Now.Date) ' Masuk Persediaan
                        Dim newtdetailid As String = Generate_ID(conn, "transaksidetail")
                        tglX = Now.Year & "-" & Now.Month & "-" & Now.Day
                        detailX = Now.Hour & ":" & Now.Minute & ":" & Now.Second
                        ' The refund row copies price, discount, notes, nosplit and the status
                        ' flags, but gets a new id from Generate_ID, the current time and the
                        ' negated quantity, for example 3 becomes -3.
                        query = "INSERT INTO transaksidetail VALUES ('" & Replace(newtdetailid & "", "'", "''") & "','" & _
                        Replace(rs2("barang_id").Value & "", "'", "''") & "'," & _
                        (-1 * rs2("jumlah").Value) & "," & _
                        rs2("harga").Value & "," & _
                        rs2("diskon").Value & ",'" & _
                        Replace(rs2("catatan").Value & "", "'", "''") & "'," & _
                        IA(rs2("nosplit").Value) & ",'" & _
                        tglX & " " & _
                        detailX & "'," & _
                        IA(rs2("statuscetak").Value) & "," & _
                        IA(rs2("statusselesai").Value) & "," & _
                        IA(rs2("statusfoc").Value) & ",'" & _
                        Replace(TextIDC.Text, "'", "''") & _
                        "')"
                        ExecuteQuery(conn, query)

                        ' Each package component of the original line is copied with its quantity
                        ' negated, its stock reversed, and a link to the new refund line's id.
                        query = "select * from transaksipaketdetail where transaksidetail_id = '" & Replace(rs2("transaksidetail_id").Value & "", "'", "''") & "' "
                        SQLCommand(conn, rs3, query)
                        While Not rs3.EOF
                            barang = New Barang(conn, rs3("barang_id").Value)
                            barang.AddPenjualan(-1 * IA(rs3("jumlah").Value), Now.Date) ' Masuk Persediaan
                            query = "INSERT INTO TransaksiPaketDetail (" & AN(conn, "TransaksiPaketDetail") & ") VALUES ('" & _
                            Replace(rs3("barang_id").Value & "", "'", "''") & "'," & _
                            (-1 * IA(rs3("jumlah").Value)) & "," & _
                            IA(rs3("Harga").Value) & "," & _
                            IA(rs3("diskon").Value) & ",'" & _
                            Replace(IP(rs3("catatan").Value), "'", "''") & "'," & _
                            IA(rs3("statusvisible").Value) & ",'" & _
                            Replace(rs3("statuschange").Value & "", "'", "''") & "'," & _
                            IA(rs3("statusmain").Value) & "," & _
                            IA(rs3("statusdisplay").Value) & ",'" & _
                            Replace(IP(rs3("paket_id").Value), "'", "''") & "','" & _
                            Replace(newtdetailid & "", "'", "''") & "','" & _
                            Replace(TextIDC.Text, "'", "''") & "'," & _
                            rs3("statusfoc").Value & _
                            ")"
                            conn.Execute(query)
                            rs3.Move(1)
                        End While
                    End If
                    Call Fill_TransaksiDetail(TextIDC.Text)
                    ' After the reload, scrolls using the row count so that the end of the list,
                    ' where the refund row appears, is in view.
                    cm = BindingContext(DataGridTransaksi.DataSource, DataGridTransaksi.DataMember)
                    maxrow = cm.Count
                    DataGridTransaksi.ScrollToRow(maxrow)
                    PanelPaket.Visible = False
                End If
            End If
        End If
    End Sub

End Class
