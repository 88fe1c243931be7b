' Swaps individual items inside a package line of a sale. Fill_Data copies the selected
' transaction detail row into the selection controls. Each Set_ handler highlights the clicked
' candidate button, keeps the previously chosen name, and passes the old and new names to
' Edit_Paket. Edit_Paket rewrites the matching TransaksiPaketDetail row with the new item and
' price, then reloads the transaction grid. The two Next handlers build the list of allowed
' replacement items for a slot, then advance the paging offset in TextUtama or TextP1 before
' calling Display_Paket; every method shares the form-level query text and the conn connection.
Imports ADODB

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, so Kopi's
    ''' becomes Kopi''s; Convert.ToString turns Nothing or DBNull into an empty string, giving ''.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

    ''' <summary>
    ''' The row must match both the detail id in TextID and the transaction id in TextIDC, so a
    ''' detail id belonging to another transaction finds nothing.
    ''' </summary>
    Private Sub Fill_Data()
        Dim rs As New Recordset
        Dim idTransaksi As String = TextIDC.Text

        query = "select nama, namalain, grup, td.catatan, td.jumlah, td.harga from transaksidetail td " & _
                "left join barang on td.barang_id = barang.barang_id " & _
                "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                "where transaksidetail_id = '" & EscapeSqlText(TextID.Text) & "' and transaksi_id = '" & EscapeSqlText(idTransaksi) & "' "
        SQLCommand(conn, rs, query)
        ' With no matching row the method returns early and every selection control keeps its
        ' previous value.
        If rs.EOF Then Exit Sub
        LabelPilihan.Text = rs.Fields("nama").Value
        ' The stored price goes through IA and then Angka, and is shown with an "Rp." prefix.
        LabelHarga.Text = "Rp." & Angka(IA(rs.Fields("harga").Value))
        TextKategoriPilih.Text = rs.Fields("grup").Value
        TextFoodPilih.Text = rs.Fields("nama").Value
        TextJumlahPilih.Text = rs.Fields("jumlah").Value
        ' Only the note is passed through Convert.ToString, so a NULL catatan shows as empty text
        ' instead of being assigned directly.
        TextNotesPilih.Text = Convert.ToString(rs.Fields("catatan").Value)
    End Sub

    ''' <summary>
    ''' Only switches which panels are visible, from the package buttons to numeric entry; no data
    ''' is read or written.
    ''' </summary>
    Private Sub ButtonAmountPaket_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAmountPaket.Click
        PanelPaket.Visible = False
        PanelNumpad.Visible = True
        PanelDigit.Visible = True
    End Sub

    Private Sub ButtonUtama1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonUtama1.Click
        Set_Utama(0)
    End Sub
    Private Sub ButtonUtama2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonUtama2.Click
        Set_Utama(1)
    End Sub
    ''' <summary>
    ''' Counter 0 selects ButtonUtama1 and 1 selects ButtonUtama2; any other value leaves both
    ''' buttons flat and passes the same name to Edit_Paket twice.
    ''' </summary>
    Private Sub Set_Utama(ByVal counter As Integer)
        ButtonUtama1.FlatStyle = FlatStyle.Flat
        ButtonUtama2.FlatStyle = FlatStyle.Flat

        ' The old choice must be copied before TextUtamaPilih is overwritten, because Edit_Paket
        ' finds the row to replace by that previous name.
        TextPIDUtama.Text = TextUtamaPilih.Text
        If counter = 0 Then
            ButtonUtama1.FlatStyle = FlatStyle.Popup
            TextUtamaPilih.Text = ButtonUtama1.Text
        ElseIf counter = 1 Then
            ButtonUtama2.FlatStyle = FlatStyle.Popup
            TextUtamaPilih.Text = ButtonUtama2.Text
        End If

        ' Old name first, new name second, as Edit_Paket expects.
        Edit_Paket(TextPIDUtama.Text, TextUtamaPilih.Text)
    End Sub

    Private Sub ButtonP1_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP1_1.Click
        Set_P1(0)
    End Sub
    Private Sub ButtonP1_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP1_2.Click
        Set_P1(1)
    End Sub
    Private Sub ButtonP1_3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP1_3.Click
        Set_P1(2)
    End Sub
    Private Sub ButtonP1_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP1_4.Click
        Set_P1(3)
    End Sub
    Private Sub ButtonP1_5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP1_5.Click
        Set_P1(4)
    End Sub
    Private Sub ButtonP1_6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP1_6.Click
        Set_P1(5)
    End Sub
    ''' <summary>
    ''' Same pattern as Set_Utama for the first extra slot, with counter 0 to 5 mapped to ButtonP1_1
    ''' through ButtonP1_6; all six are reset to flat first so only the clicked one ends up raised.
    ''' </summary>
    Private Sub Set_P1(ByVal counter As Integer)
        ButtonP1_1.FlatStyle = FlatStyle.Flat
        ButtonP1_2.FlatStyle = FlatStyle.Flat
        ButtonP1_3.FlatStyle = FlatStyle.Flat
        ButtonP1_4.FlatStyle = FlatStyle.Flat
        ButtonP1_5.FlatStyle = FlatStyle.Flat
        ButtonP1_6.FlatStyle = FlatStyle.Flat


        ' Saved before LabelP1Pilih changes so the row holding the old item can still be found.
        TextPIDP1.Text = LabelP1Pilih.Text
        If counter = 0 Then
            ButtonP1_1.FlatStyle = FlatStyle.Popup
            LabelP1Pilih.Text = ButtonP1_1.Text
        ElseIf counter = 1 Then
            ButtonP1_2.FlatStyle = FlatStyle.Popup
            LabelP1Pilih.Text = ButtonP1_2.Text
        ElseIf counter = 2 Then
            ButtonP1_3.FlatStyle = FlatStyle.Popup
            LabelP1Pilih.Text = ButtonP1_3.Text
        ElseIf counter = 3 Then
            ButtonP1_4.FlatStyle = FlatStyle.Popup
            LabelP1Pilih.Text = ButtonP1_4.Text
        ElseIf counter = 4 Then
            ButtonP1_5.FlatStyle = FlatStyle.Popup
            LabelP1Pilih.Text = ButtonP1_5.Text
        ElseIf counter = 5 Then
            ButtonP1_6.FlatStyle = FlatStyle.Popup
            LabelP1Pilih.Text = ButtonP1_6.Text
        End If
        ' TextPIDP1 now holds the replaced name and LabelP1Pilih the new one.
        Edit_Paket(TextPIDP1.Text, LabelP1Pilih.Text)
    End Sub

    Private Sub ButtonP2_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP2_1.Click
        Set_P2(0)
    End Sub
    Private Sub ButtonP2_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP2_2.Click
        Set_P2(1)
    End Sub
    Private Sub ButtonP2_3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP2_3.Click
        Set_P2(2)
    End Sub
    Private Sub ButtonP2_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP2_4.Click
        Set_P2(3)
    End Sub
    Private Sub ButtonP2_5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP2_5.Click
        Set_P2(4)
    End Sub
    Private Sub ButtonP2_6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP2_6.Click
        Set_P2(5)
    End Sub

    ''' <summary>
    ''' Second extra slot, keeping its old name in TextPIDP2 and its current one in LabelP2Pilih; a
    ''' counter outside 0 to 5 leaves every button flat.
    ''' </summary>
    Private Sub Set_P2(ByVal counter As Integer)
        ButtonP2_1.FlatStyle = FlatStyle.Flat
        ButtonP2_2.FlatStyle = FlatStyle.Flat
        ButtonP2_3.FlatStyle = FlatStyle.Flat
        ButtonP2_4.FlatStyle = FlatStyle.Flat
        ButtonP2_5.FlatStyle = FlatStyle.Flat
        ButtonP2_6.FlatStyle = FlatStyle.Flat

        ' Order matters here too: the old label text is captured before the clicked button's text
        ' replaces it.
        TextPIDP2.Text = LabelP2Pilih.Text
        If counter = 0 Then
            ButtonP2_1.FlatStyle = FlatStyle.Popup
            LabelP2Pilih.Text = ButtonP2_1.Text
        ElseIf counter = 1 Then
            ButtonP2_2.FlatStyle = FlatStyle.Popup
            LabelP2Pilih.Text = ButtonP2_2.Text
        ElseIf counter = 2 Then
            ButtonP2_3.FlatStyle = FlatStyle.Popup
            LabelP2Pilih.Text = ButtonP2_3.Text
        ElseIf counter = 3 Then
            ButtonP2_4.FlatStyle = FlatStyle.Popup
            LabelP2Pilih.Text = ButtonP2_4.Text
        ElseIf counter = 4 Then
            ButtonP2_5.FlatStyle = FlatStyle.Popup
            LabelP2Pilih.Text = ButtonP2_5.Text
        ElseIf counter = 5 Then
            ButtonP2_6.FlatStyle = FlatStyle.Popup
            LabelP2Pilih.Text = ButtonP2_6.Text
        End If
        Edit_Paket(TextPIDP2.Text, LabelP2Pilih.Text)
    End Sub

    Private Sub ButtonP3_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP3_1.Click
        Set_P3(0)
    End Sub
    Private Sub ButtonP3_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP3_2.Click
        Set_P3(1)
    End Sub
    Private Sub ButtonP3_3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP3_3.Click
        Set_P3(2)
    End Sub
    Private Sub ButtonP3_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP3_4.Click
        Set_P3(3)
    End Sub
    Private Sub ButtonP3_5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP3_5.Click
        Set_P3(4)
    End Sub
    Private Sub ButtonP3_6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP3_6.Click
        Set_P3(5)
    End Sub

    ''' <summary>
    ''' Third extra slot, using TextPIDP3 and LabelP3Pilih in the same way as the other slots.
    ''' </summary>
    Private Sub Set_P3(ByVal counter As Integer)
        ButtonP3_1.FlatStyle = FlatStyle.Flat
        ButtonP3_2.FlatStyle = FlatStyle.Flat
        ButtonP3_3.FlatStyle = FlatStyle.Flat
        ButtonP3_4.FlatStyle = FlatStyle.Flat
        ButtonP3_5.FlatStyle = FlatStyle.Flat
        ButtonP3_6.FlatStyle = FlatStyle.Flat

        ' Keeps the previous choice for the lookup done in Edit_Paket.
        TextPIDP3.Text = LabelP3Pilih.Text
        If counter = 0 Then
            ButtonP3_1.FlatStyle = FlatStyle.Popup
            LabelP3Pilih.Text = ButtonP3_1.Text
        ElseIf counter = 1 Then
            ButtonP3_2.FlatStyle = FlatStyle.Popup
            LabelP3Pilih.Text = ButtonP3_2.Text
        ElseIf counter = 2 Then
            ButtonP3_3.FlatStyle = FlatStyle.Popup
            LabelP3Pilih.Text = ButtonP3_3.Text
        ElseIf counter = 3 Then
            ButtonP3_4.FlatStyle = FlatStyle.Popup
            LabelP3Pilih.Text = ButtonP3_4.Text
        ElseIf counter = 4 Then
            ButtonP3_5.FlatStyle = FlatStyle.Popup
            LabelP3Pilih.Text = ButtonP3_5.Text
        ElseIf counter = 5 Then
            ButtonP3_6.FlatStyle = FlatStyle.Popup
            LabelP3Pilih.Text = ButtonP3_6.Text
        End If

        Edit_Paket(TextPIDP3.Text, LabelP3Pilih.Text)

    End Sub
    ''' <summary>
    ''' Replaces the package item named Sebelum under the current detail line (TextID) with the item
    ''' named Sekarang, then refreshes the grid; if no row carries the old name nothing is written.
    ''' </summary>
    Private Sub Edit_Paket(ByVal Sebelum As String, ByVal Sekarang As String)
        Dim rs As New Recordset
        Dim stockmin As Boolean
        Dim isi As String
        Dim objBarang As Barang
        Dim barang_id As String
        Dim harga As Double
        Dim transaksipaketdetail_id As String
        isi = ""
        stockmin = False
        isi = IP(Sekarang)
        ' Candidate names built from conversibarang end in " *" plus a unit, for example "Teh
        ' *GELAS"; that suffix is cut to leave "Teh" and stockmin is set. IndexOf must be above 0,
        ' so a marker at the very start is not treated as one.
        If IP(Sekarang).ToString.IndexOf(" *") > 0 Then
            isi = isi.Substring(0, isi.IndexOf(" *"))
            stockmin = True
        End If
        ' The stripped name and the flag go to Barang, whose Barang_ID and HargaJual supply the
        ' new values written below.
        objBarang = New Barang(isi, conn, stockmin)
        barang_id = objBarang.Barang_ID
        harga = 0
        transaksipaketdetail_id = ""
        ' The row to change is found by the master item name of the old choice, joined through
        ' barang to masterbarang.
        query = "select TransaksiPaketDetail_ID from TransaksiPaketDetail pd " & _
                "left join barang on pd.barang_id = barang.barang_id " & _
                "left join masterbarang mb on barang.masterbarang_id = mb.masterbarang_id " & _
                "where transaksidetail_id = '" & EscapeSqlText(TextID.Text) & "' and nama = '" & EscapeSqlText(Sebelum) & "' "
        SQLCommand(conn, rs, query)

        If rs.EOF = False Then
            ' Only the first returned row is used if several package rows share that name.
            transaksipaketdetail_id = rs.Fields(0).Value
            ' The swap also resets diskon to 0 and sets statusdisplay to 1, with the price taken
            ' from HargaJual of the new item.
            query = "update TransaksiPaketDetail set barang_id = '" & EscapeSqlText(barang_id) & "', harga = '" & objBarang.HargaJual & "', diskon = 0, statusdisplay = 1 where TransaksiPaketDetail_ID = '" _
                    & EscapeSqlText(transaksipaketdetail_id) & "' "
            conn.Execute(query)
            ' Reloads the detail grid for the whole transaction, then scrolls to a position equal
            ' to the row count, meaning the end of the list.
            Fill_TransaksiDetail(TextIDC.Text)
            Dim currencyManager1 As CurrencyManager = CType(Me.BindingContext(DataGridTransaksi.DataSource, DataGridTransaksi.DataMember), CurrencyManager)
            DataGridTransaksi.ScrollToRow(currencyManager1.Count)
        End If
    End Sub

    ''' <summary>
    ''' Pages the two candidate buttons for the main package item; nothing happens while no detail
    ''' line is selected in TextID.
    ''' </summary>
    Private Sub ButtonUtamaNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonUtamaNext.Click
        Dim rs As New Recordset
        Dim rs1 As New Recordset
        Dim rs2 As New Recordset

        If TextID.Text <> "" Then
            ' Finds the package row flagged as main that is visible and whose statuschange allows
            ' swapping.
            query = "select mb.nama, mb.grup, mb.subgrup, statuschange " & _
                    "from transaksipaketdetail pd " & _
                    "left join barang on pd.barang_id = barang.barang_id " & _
                    "left join masterbarang mb on barang.masterbarang_id = mb.masterbarang_id " & _
                    "where transaksidetail_id = '" & EscapeSqlText(TextID.Text) & "' " & _
                    "and statusmain = 1 and statusvisible = 1 " & _
                    "and statuschange <> 'NONE' "
            SQLCommand(conn, rs, query)
            ' Without such a row there is nothing to page, and the offset is left unchanged.
            If rs.EOF Then Exit Sub
            ' statuschange picks the candidate pool: SAME GROUP allows any active item of the same
            ' grup, SAME DEPARTMENT also requires the same subgrup.
            Select Case rs.Fields("statuschange").Value
                Case "SAME GROUP"
                    ' UNION ALL adds sellable conversions after the master items, each named as
                    ' item plus " *" plus unit1, which Edit_Paket later recognises; duplicates
                    ' across the two halves are kept.
                    query = "select distinct nama, namalain from masterbarang where statusaktif = 1 and grup = '" & EscapeSqlText(rs.Fields("grup").Value) & "' " & _
                            "UNION ALL " & _
                            "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                            "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                            "where c.statusjual = 1 and m.statusaktif = 1 " & _
                            "and grup = '" & EscapeSqlText(rs.Fields("grup").Value) & "' "
                    SQLCommand(conn, rs2, query)
                Case "SAME DEPARTMENT"
                    ' Same as the group list but narrowed by subgrup in both halves.
                    query = "select distinct nama, namalain from masterbarang where statusaktif = 1 and grup = '" & EscapeSqlText(rs.Fields("grup").Value) & "' " & _
                            "and subgrup = '" & EscapeSqlText(rs.Fields("subgrup").Value) & "' " & _
                            "UNION ALL " & _
                            "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                            "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                            "where c.statusjual = 1 and m.statusaktif = 1 " & _
                            "and grup = '" & EscapeSqlText(rs.Fields("grup").Value) & "' " & _
                            "and subgrup = '" & EscapeSqlText(rs.Fields("subgrup").Value) & "' "
                    SQLCommand(conn, rs2, query)
            End Select

            ' TextUtama is the offset of the first of the two main buttons. It moves by 2 and
            ' wraps to 0 once the next page would start at or past the end, so with 5 candidates it
            ' runs 0, 2, 4, 0.
            If IA(TextUtama.Text) + 2 >= rs2.RecordCount Then
                TextUtama.Text = "0"
            Else
                TextUtama.Text = IA(TextUtama.Text) + 2
            End If
            ' Display_Paket runs after the offset has changed so it can use the new page.
            Display_Paket()
        End If
    End Sub

    ''' <summary>
    ''' Pages the six candidate buttons of the first extra slot, using the non-main rows of the
    ''' package.
    ''' </summary>
    Private Sub ButtonNext1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNext1.Click
        Dim rs As New Recordset
        Dim rs1 As New Recordset
        Dim rs2 As New Recordset

        If TextID.Text <> "" Then
            ' dense_rank orders the non-main rows by their id, and the window keeps ranks TextP+1
            ' to TextP+3, so TextP = 0 gives ranks 1, 2 and 3.
            query = "select * from (select mb.nama, mb.grup, mb.subgrup, statuschange, dense_rank() over (order by pd.transaksipaketdetail_id) rownumber " & _
                    "from transaksipaketdetail pd " & _
                    "left join barang on pd.barang_id = barang.barang_id " & _
                    "left join masterbarang mb on barang.masterbarang_id = mb.masterbarang_id " & _
                    "where transaksidetail_id = '" & EscapeSqlText(TextID.Text) & "' " & _
                    "and statusmain <> 1 and statusvisible = 1 " & _
                    "and statuschange <> 'NONE') t " & _
                    "where t.rownumber between " & IA(TextP.Text) + 1 & " AND " & IA(TextP.Text) + 3 & " "
            SQLCommand(conn, rs, query)
            ' Only the first row returned decides the candidate pool, even when the window holds
            ' up to three rows.
            Select Case rs.Fields("statuschange").Value
                Case "SAME GROUP"
                    query = "select distinct nama, namalain from masterbarang where statusaktif = 1 and grup = '" & EscapeSqlText(rs.Fields("grup").Value) & "' " & _
                            "UNION ALL " & _
                            "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                            "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                            "where c.statusjual = 1 and m.statusaktif = 1 " & _
                            "and grup = '" & EscapeSqlText(rs.Fields("grup").Value) & "' "
                    SQLCommand(conn, rs2, query)
                Case "SAME DEPARTMENT"
                    query = "select distinct nama, namalain from masterbarang where statusaktif = 1 and grup = '" & EscapeSqlText(rs.Fields("grup").Value) & "' " & _
                            "and subgrup = '" & EscapeSqlText(rs.Fields("subgrup").Value) & "' " & _
                            "UNION ALL " & _
                            "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain " & _
                            "from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id " & _
                            "where c.statusjual = 1 and m.statusaktif = 1 " & _
                            "and grup = '" & EscapeSqlText(rs.Fields("grup").Value) & "' " & _
                            "and subgrup = '" & EscapeSqlText(rs.Fields("subgrup").Value) & "' "
                    SQLCommand(conn, rs2, query)
            End Select

            ' The offset moves by 6, one full set of six buttons, and wraps to 0 once the next
            ' page would start at or past the end: with 14 candidates it runs 0, 6, 12, 0, and
            ' with 12 it runs 0, 6, 0.
            If IA(TextP1.Text) + 6 >= rs2.RecordCount Then
                TextP1.Text = "0"
            Else
                TextP1.Text = IA(TextP1.Text) + 6
            End If
            ' Called after TextP1 is updated so the next page is what gets used.
            Display_Paket()
        End If
    End Sub

End Class
