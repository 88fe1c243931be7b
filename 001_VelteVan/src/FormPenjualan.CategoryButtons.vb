' Drives the category and item button grids of the sales form. Create_Kategori paints up to eight
' category buttons from group rows, ButtonNextKategori pages through the groups eight at a time,
' and a click on a category button selects or clears the chosen group held in TextKategoriPilih.
' Each click then runs Set_InitialFood, which resets the item offset, calls Display_Food to hide
' the thirty item slots and hand each page row to Create_Food, and counts matches to preselect a
' lone item or show the paging buttons. The form's text boxes serve as shared state: TextKategori
' and TextFood hold paging offsets, TextCari the search text and TextKategoriPilih the chosen
' group. Every query goes into the shared query field and runs through SQLCommand on conn, with
' single quotes doubled in any filter text spliced in.
Imports ADODB
Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the category button at zero-based slot counter from the current row of rs, taking its
    ''' back color from the matching row of the grup table. A counter outside 0 to 7 changes no
    ''' button. The caller owns rs and its position; this method only reads the grup field of the
    ''' current row.
    ''' </summary>
    Private Sub Create_Kategori(ByVal rs As Recordset, ByVal counter As Integer)
        Dim RSWarna As New ADODB.Recordset
        ' Quotes in the group name are doubled so that a name such as O'Neil stays one SQL string
        ' literal.
        query = "select warna from grup where grup = '" & Replace(rs.Fields("grup").Value & "", "'", "''") & "' "
        SQLCommand(conn, RSWarna, query)

        Dim Warna As Warna
        ' A group with no row in grup falls back to the fixed default color string instead of
        ' reading Fields(0) on an empty recordset.
        If RSWarna.EOF = True Then
            Warna = New Warna("255;140;0")
        Else
            Warna = New Warna(RSWarna.Fields(0).Value)
        End If

        ' Each branch repeats the same four steps for its own button. A button whose text equals
        ' the selected category gets the Popup style, so the highlight comes back when paging
        ' returns to the page that holds the selected group. CByte raises an OverflowException if
        ' a color component falls outside 0 to 255.
        If counter = 0 Then
            ButtonKategori1.Visible = True
            ButtonKategori1.Text = rs.Fields("Grup").Value
            ButtonKategori1.BackColor = Color.FromArgb(CByte(Warna.Merah), CByte(Warna.Hijau), CByte(Warna.Biru))
            If rs.Fields("Grup").Value = TextKategoriPilih.Text Then
                ButtonKategori1.FlatStyle = FlatStyle.Popup
            Else
                ButtonKategori1.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 1 Then
            ButtonKategori2.Visible = True
            ButtonKategori2.Text = rs.Fields("Grup").Value
            ButtonKategori2.BackColor = Color.FromArgb(CByte(Warna.Merah), CByte(Warna.Hijau), CByte(Warna.Biru))
            If rs.Fields("Grup").Value = TextKategoriPilih.Text Then
                ButtonKategori2.FlatStyle = FlatStyle.Popup
            Else
                ButtonKategori2.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 2 Then
            ButtonKategori3.Visible = True
            ButtonKategori3.Text = rs.Fields("Grup").Value
            ButtonKategori3.BackColor = Color.FromArgb(CByte(Warna.Merah), CByte(Warna.Hijau), CByte(Warna.Biru))
            If rs.Fields("Grup").Value = TextKategoriPilih.Text Then
                ButtonKategori3.FlatStyle = FlatStyle.Popup
            Else
                ButtonKategori3.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 3 Then
            ButtonKategori4.Visible = True
            ButtonKategori4.Text = rs.Fields("Grup").Value
            ButtonKategori4.BackColor = Color.FromArgb(CByte(Warna.Merah), CByte(Warna.Hijau), CByte(Warna.Biru))
            If rs.Fields("Grup").Value = TextKategoriPilih.Text Then
                ButtonKategori4.FlatStyle = FlatStyle.Popup
            Else
                ButtonKategori4.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 4 Then
            ButtonKategori5.Visible = True
            ButtonKategori5.Text = rs.Fields("Grup").Value
            ButtonKategori5.BackColor = Color.FromArgb(CByte(Warna.Merah), CByte(Warna.Hijau), CByte(Warna.Biru))
            If rs.Fields("Grup").Value = TextKategoriPilih.Text Then
                ButtonKategori5.FlatStyle = FlatStyle.Popup
            Else
                ButtonKategori5.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 5 Then
            ButtonKategori6.Visible = True
            ButtonKategori6.Text = rs.Fields("Grup").Value
            ButtonKategori6.BackColor = Color.FromArgb(CByte(Warna.Merah), CByte(Warna.Hijau), CByte(Warna.Biru))
            If rs.Fields("Grup").Value = TextKategoriPilih.Text Then
                ButtonKategori6.FlatStyle = FlatStyle.Popup
            Else
                ButtonKategori6.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 6 Then
            ButtonKategori7.Visible = True
            ButtonKategori7.Text = rs.Fields("Grup").Value
            ButtonKategori7.BackColor = Color.FromArgb(CByte(Warna.Merah), CByte(Warna.Hijau), CByte(Warna.Biru))
            If rs.Fields("Grup").Value = TextKategoriPilih.Text Then
                ButtonKategori7.FlatStyle = FlatStyle.Popup
            Else
                ButtonKategori7.FlatStyle = FlatStyle.Flat
            End If
        ElseIf counter = 7 Then
            ButtonKategori8.Visible = True
            ButtonKategori8.Text = rs.Fields("Grup").Value
            ButtonKategori8.BackColor = Color.FromArgb(CByte(Warna.Merah), CByte(Warna.Hijau), CByte(Warna.Biru))
            If rs.Fields("Grup").Value = TextKategoriPilih.Text Then
                ButtonKategori8.FlatStyle = FlatStyle.Popup
            Else
                ButtonKategori8.FlatStyle = FlatStyle.Flat
            End If
        End If
    End Sub

    ''' <summary>
    ''' Advances the category page by eight, the number of category buttons, and wraps to the first
    ''' page after the last. The count uses the same active, sellable, non-open-item filter as the
    ''' group list.
    ''' </summary>
    Private Sub ButtonNextKategori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNextKategori.Click
        Dim RSHitung As New ADODB.Recordset

        query = "select count(distinct grup) from MasterBarang where statusaktif = 1 and statusjual = 1 and statusopenitem = 0 "
        SQLCommand(conn, RSHitung, query)

        ' With 20 groups, offset 8 gives 16 < 20, so the next page starts at 16. Offset 16 gives
        ' 24 >= 20, so TextKategori goes back to 0.
        If (IA(TextKategori.Text) + 8) >= RSHitung.Fields(0).Value Then
            TextKategori.Text = "0"
        Else
            TextKategori.Text = IA(TextKategori.Text) + 8
        End If

        ' Display_Kategori is called only after TextKategori holds the new offset.
        Display_Kategori()
    End Sub

    ''' <summary>
    ''' Each category button passes its zero-based slot, matching the counter that Create_Kategori
    ''' used to fill it.
    ''' </summary>
    Private Sub ButtonKategori1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKategori1.Click
        Set_KategoriAktif(0)
    End Sub

    Private Sub ButtonKategori2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKategori2.Click
        Set_KategoriAktif(1)
    End Sub

    Private Sub ButtonKategori3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKategori3.Click
        Set_KategoriAktif(2)
    End Sub

    Private Sub ButtonKategori4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKategori4.Click
        Set_KategoriAktif(3)
    End Sub

    Private Sub ButtonKategori5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKategori5.Click
        Set_KategoriAktif(4)
    End Sub

    Private Sub ButtonKategori6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKategori6.Click
        Set_KategoriAktif(5)
    End Sub

    Private Sub ButtonKategori7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKategori7.Click
        Set_KategoriAktif(6)
    End Sub

    Private Sub ButtonKategori8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKategori8.Click
        Set_KategoriAktif(7)
    End Sub

    ''' <summary>
    ''' Toggles the category at the given slot. Clicking the selected category clears the selection,
    ''' and clicking any other one selects it. Both paths then rebuild the item list through
    ''' Set_InitialFood. All eight buttons are set to Flat first, so at most one shows the Popup
    ''' highlight afterwards.
    ''' </summary>
    Private Sub Set_KategoriAktif(ByVal counter As Integer)
        ButtonKategori1.FlatStyle = FlatStyle.Flat
        ButtonKategori2.FlatStyle = FlatStyle.Flat
        ButtonKategori3.FlatStyle = FlatStyle.Flat
        ButtonKategori4.FlatStyle = FlatStyle.Flat
        ButtonKategori5.FlatStyle = FlatStyle.Flat
        ButtonKategori6.FlatStyle = FlatStyle.Flat
        ButtonKategori7.FlatStyle = FlatStyle.Flat
        ButtonKategori8.FlatStyle = FlatStyle.Flat

        ' The search text is cleared because Set_InitialFood and Display_Food test TextCari before
        ' TextKategoriPilih. A leftover search would otherwise hide the category filter.
        TextCari.Text = ""

        ' The pending item choice, quantity, notes and labels are cleared because the item list is
        ' about to change under them.
        TextFoodPilih.Text = ""
        TextJumlahPilih.Text = ""
        TextNotesPilih.Text = ""
        LabelPilihan.Text = ""
        LabelJumlah.Text = ""
        LabelHarga.Text = ""

        If counter = 0 Then
            ' The comparison uses the button text, which Create_Kategori set to the group name, so
            ' the check works on whichever page the button was filled from.
            If TextKategoriPilih.Text = ButtonKategori1.Text Then
                TextKategoriPilih.Text = ""

                Set_InitialFood()
            Else
                ButtonKategori1.FlatStyle = FlatStyle.Popup
                TextKategoriPilih.Text = ButtonKategori1.Text

                Set_InitialFood()
            End If
        ElseIf counter = 1 Then
            If TextKategoriPilih.Text = ButtonKategori2.Text Then
                TextKategoriPilih.Text = ""

                Set_InitialFood()
            Else
                ButtonKategori2.FlatStyle = FlatStyle.Popup
                TextKategoriPilih.Text = ButtonKategori2.Text

                Set_InitialFood()
            End If
        ElseIf counter = 2 Then
            If TextKategoriPilih.Text = ButtonKategori3.Text Then
                TextKategoriPilih.Text = ""

                Set_InitialFood()
            Else
                ButtonKategori3.FlatStyle = FlatStyle.Popup
                TextKategoriPilih.Text = ButtonKategori3.Text

                Set_InitialFood()
            End If
        ElseIf counter = 3 Then
            If TextKategoriPilih.Text = ButtonKategori4.Text Then
                TextKategoriPilih.Text = ""

                Set_InitialFood()
            Else
                ButtonKategori4.FlatStyle = FlatStyle.Popup
                TextKategoriPilih.Text = ButtonKategori4.Text

                Set_InitialFood()
            End If
        ElseIf counter = 4 Then
            If TextKategoriPilih.Text = ButtonKategori5.Text Then
                TextKategoriPilih.Text = ""

                Set_InitialFood()
            Else
                ButtonKategori5.FlatStyle = FlatStyle.Popup
                TextKategoriPilih.Text = ButtonKategori5.Text

                Set_InitialFood()
            End If
        ElseIf counter = 5 Then
            If TextKategoriPilih.Text = ButtonKategori6.Text Then
                TextKategoriPilih.Text = ""

                Set_InitialFood()
            Else
                ButtonKategori6.FlatStyle = FlatStyle.Popup
                TextKategoriPilih.Text = ButtonKategori6.Text

                Set_InitialFood()
            End If
        ElseIf counter = 6 Then
            If TextKategoriPilih.Text = ButtonKategori7.Text Then
                TextKategoriPilih.Text = ""

                Set_InitialFood()
            Else
                ButtonKategori7.FlatStyle = FlatStyle.Popup
                TextKategoriPilih.Text = ButtonKategori7.Text

                Set_InitialFood()
            End If
        ElseIf counter = 7 Then
            If TextKategoriPilih.Text = ButtonKategori8.Text Then
                TextKategoriPilih.Text = ""

                Set_InitialFood()
            Else
                ButtonKategori8.FlatStyle = FlatStyle.Popup
                TextKategoriPilih.Text = ButtonKategori8.Text

                Set_InitialFood()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the item list from offset 0 under the current search or category filter. It then
    ''' preselects the item when exactly one name matches and shows the paging buttons when more
    ''' than 30 names and unit variants match.
    ''' </summary>
    ' The master names and the unit variants that Display_Food lists beside them ("Item *Unit"),
    ' as one table for the counts that decide the paging.
    Private Const MenuEntries As String = "(select nama entry, nama, grup, statusaktif, statusjual, statusopenitem from MasterBarang UNION ALL " & _
        "select m.nama + ' *' + c.unit1, m.nama, m.grup, m.statusaktif, c.statusjual * m.statusjual, m.statusopenitem from conversibarang c left join masterbarang m on c.masterbarang_id = m.masterbarang_id) MasterBarang "

    Private Sub Set_InitialFood()
        Dim RSHitung As New ADODB.Recordset

        ' Display_Food reads TextFood as the row offset, so it must be reset to 0 before the call
        ' to show the first page.
        TextFood.Text = "0"

        Display_Food(False)

        ' The first count is of distinct MasterBarang names. The second also counts the unit
        ' variants that Display_Food adds from conversibarang, so it decides the paging.
        query = "select count(distinct nama), count(distinct entry) from " & MenuEntries & "where statusaktif = 1 and statusjual = 1 and statusopenitem = 0 "
        ' The search text takes precedence over the category, mirroring Display_Food so that the
        ' counts describe the same rows that are shown.
        If TextCari.Text <> "" Then
            query = query & "and nama like '%" & Replace(TextCari.Text, "'", "''") & "%' "
        ElseIf TextKategoriPilih.Text <> "" Then
            query = query & "and grup = '" & Replace(TextKategoriPilih.Text, "'", "''") & "' "
        End If
        SQLCommand(conn, RSHitung, query)

        ' Exactly one distinct master name matches, so that name is fetched again with the same
        ' filter and preselected in TextFoodPilih.
        If IA(RSHitung.Fields(0).Value) = 1 Then
            query = "select nama from MasterBarang where statusaktif = 1 and statusjual = 1 and statusopenitem = 0 "
            If TextCari.Text <> "" Then
                query = query & "and nama like '%" & Replace(TextCari.Text, "'", "''") & "%' "
            ElseIf TextKategoriPilih.Text <> "" Then
                query = query & "and grup = '" & Replace(TextKategoriPilih.Text, "'", "''") & "' "
            End If
            SQLCommand(conn, RSHitung, query)

            ' The guard leaves TextFoodPilih empty if no row comes back.
            If RSHitung.EOF = False Then
                TextFoodPilih.Text = RSHitung.Fields(0).Value
            End If

        ElseIf IA(RSHitung.Fields(1).Value) > 30 Then
            ' Example: 12 names plus 25 unit variants make 37 entries, which is more than the 30
            ' slots, so both paging buttons are shown. This branch only makes them visible and
            ' never hides them.
            ButtonPrevFood.Visible = True
            ButtonNextFood.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Lists one page of up to 30 names, starting after the offset in TextFood. StatusOpenItem
    ''' chooses between open items and regular sellable items. The same search-or-category filter is
    ''' applied to the master rows and to the unit-variant rows.
    ''' </summary>
    Private Sub Display_Food(ByVal StatusOpenItem As Boolean)
        ' Every slot is hidden before the rows are loaded, so slots beyond the last returned row
        ' stay hidden on a short page.
        ButtonFood1.Visible = False
        ButtonFood2.Visible = False
        ButtonFood3.Visible = False
        ButtonFood4.Visible = False
        ButtonFood5.Visible = False
        ButtonFood6.Visible = False
        ButtonFood7.Visible = False
        ButtonFood8.Visible = False
        ButtonFood9.Visible = False
        ButtonFood10.Visible = False
        ButtonFood11.Visible = False
        ButtonFood12.Visible = False
        ButtonFood13.Visible = False
        ButtonFood14.Visible = False
        ButtonFood15.Visible = False
        ButtonFood16.Visible = False
        ButtonFood17.Visible = False
        ButtonFood18.Visible = False
        ButtonFood19.Visible = False
        ButtonFood20.Visible = False
        ButtonFood21.Visible = False
        ButtonFood22.Visible = False
        ButtonFood23.Visible = False
        ButtonFood24.Visible = False
        ButtonFood25.Visible = False
        ButtonFood26.Visible = False
        ButtonFood27.Visible = False
        ButtonFood28.Visible = False
        ButtonFood29.Visible = False
        ButtonFood30.Visible = False

        LabelInfo1.Visible = False
        LabelInfo2.Visible = False
        LabelInfo3.Visible = False
        LabelInfo4.Visible = False
        LabelInfo5.Visible = False
        LabelInfo6.Visible = False
        LabelInfo7.Visible = False
        LabelInfo8.Visible = False
        LabelInfo9.Visible = False
        LabelInfo10.Visible = False
        LabelInfo11.Visible = False
        LabelInfo12.Visible = False
        LabelInfo13.Visible = False
        LabelInfo14.Visible = False
        LabelInfo15.Visible = False
        LabelInfo16.Visible = False
        LabelInfo17.Visible = False
        LabelInfo18.Visible = False
        LabelInfo19.Visible = False
        LabelInfo20.Visible = False
        LabelInfo21.Visible = False
        LabelInfo22.Visible = False
        LabelInfo23.Visible = False
        LabelInfo24.Visible = False
        LabelInfo25.Visible = False
        LabelInfo26.Visible = False
        LabelInfo27.Visible = False
        LabelInfo28.Visible = False
        LabelInfo29.Visible = False
        LabelInfo30.Visible = False

        Dim Counter As Integer
        Dim RSFood As New ADODB.Recordset

        Counter = 0
        ' dense_rank over nama gives rows with equal names the same rank, so the page window
        ' counts distinct names rather than rows. Two namalain values for one name both fall on
        ' the same page.
        query = "select * from (select *, dense_rank() over (order by nama) as rownumber " & _
                "from (select distinct nama, namalain from masterbarang " & _
                "where statusaktif = 1  "

        ' Open-item mode ignores statusjual on the master row. Regular mode requires the item to
        ' be both non-open and sellable.
        If StatusOpenItem = True Then
            query = query & "and statusopenitem = 1 "
        Else
            query = query & "and statusopenitem = 0 " & _
                            "And statusjual = 1 "
        End If

        If TextCari.Text <> "" Then
            query = query & "and nama like '%" & Replace(TextCari.Text, "'", "''") & "%' "
        ElseIf TextKategoriPilih.Text <> "" Then
            query = query & "and grup = '" & Replace(TextKategoriPilih.Text, "'", "''") & "' "
        End If


        ' Each sellable conversion row is added as "Name *Unit" with an empty namalain, so it
        ' ranks and pages alongside the master names.
        query = query & "UNION ALL " & _
                "select distinct m.nama + ' *' + c.unit1 as nama, '' namalain from conversibarang c left join masterbarang m " & _
                "on c.masterbarang_id = m.masterbarang_id " & _
                "where c.statusjual = 1 and m.statusaktif = 1 "

        If StatusOpenItem = True Then
            query = query & "and statusopenitem = 1 "
        Else
            query = query & "and statusopenitem = 0 and m.statusjual = 1 "
        End If

        If TextCari.Text <> "" Then
            query = query & "and nama like '%" & Replace(TextCari.Text, "'", "''") & "%' "
        ElseIf TextKategoriPilih.Text <> "" Then
            query = query & "and grup = '" & Replace(TextKategoriPilih.Text, "'", "''") & "' "
        End If

        ' The window is inclusive: offset 0 selects ranks 1 to 30, and offset 30 selects ranks 31
        ' to 60.
        query = query & ") t ) u where u.rownumber between " & IA(TextFood.Text) + 1 & " AND " & IA(TextFood.Text) + 30 & " "

        SQLCommand(conn, RSFood, query)
        ' Counter gives Create_Food the zero-based position of each row in the order that RSFood
        ' returns them.
        Do Until RSFood.EOF
            Create_Food(RSFood, Counter)
            Counter = Counter + 1
            RSFood.Move(1)
        Loop
    End Sub


End Class
