' Edits product groups and colours, sets up the item and search-filter checkboxes and combos, and
' generates random colours for FormMasterBarang. ButtonSetGrup_Click compares the edited group and
' colour (TextGrupIn, TextWarnaIn) with the originals (Text1, Text2) and sends string-built
' UPDATEs to the GRUP and MASTERBARANG tables through the shared conn and query. The item combos
' turn a product name into its MasterBarang_ID. Every search-filter control ends up calling
' Fill_DataGridStok, so the stock grid is queried again on each change. Pressing Enter in a set of
' input fields moves focus forward.
Partial Public Class FormMasterBarang
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks one of three update branches by comparing the new values with the originals. If
    ''' neither group nor colour changed, no branch runs and only the unconditional MASTERBARANG
    ''' update and the printer step below take effect.
    ''' </summary>
    Private Sub ButtonSetGrup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetGrup.Click
        Dim rs, rs_cek As New ADODB.Recordset

        ' Both operands of Or are evaluated. The empty check uses the raw text, before IP is
        ' applied.
        If TextGrupIn.Text = "" Or TextWarnaIn.Text = "" Then
            ShowMsgBox("Group and color cannot be empty")
            Exit Sub
        End If

        ' Same group, new colour: every row with the old group/colour pair is recoloured in both
        ' tables.
        If IP(TextGrupIn.Text) = IP(Text1.Text) And IP(TextWarnaIn.Text) <> IP(Text2.Text) _
        Then
            query = "UPDATE GRUP SET Warna = '" & IP(TextWarnaIn.Text) & "' " _
                    & "WHERE Grup = '" & IP(Text1.Text) & "' " _
                    & "AND Warna = '" & IP(Text2.Text) & "' "
            conn.Execute(query)

            query = "UPDATE MASTERBARANG SET Warna = '" & IP(TextWarnaIn.Text) & "' " _
                    & "WHERE Grup = '" & IP(Text1.Text) & "' " _
                    & "AND Warna = '" & IP(Text2.Text) & "' "
            conn.Execute(query)

        ElseIf IP(TextGrupIn.Text) <> IP(Text1.Text) And IP(TextWarnaIn.Text) = IP(Text2.Text) _
        Then
            ' New group, same colour: the branch depends on whether the target group already has a
            ' GRUP row.
            query = "select * from GRUP where Grup = '" & IP(TextGrupIn.Text) & "' "
            SQLCommand(conn, rs_cek, query)

            ' The target group exists, so all of its rows in both tables take the unchanged
            ' colour. Example: moving A/"10;20;30" into an existing B makes every B row
            ' "10;20;30".
            If rs_cek.EOF = False Then
                query = "UPDATE GRUP SET Warna = '" & IP(TextWarnaIn.Text) & "' " _
                        & "WHERE Grup = '" & IP(TextGrupIn.Text) & "' "
                conn.Execute(query)

                query = "UPDATE MASTERBARANG SET Warna = '" & IP(TextWarnaIn.Text) & "' " _
                        & "WHERE Grup = '" & IP(TextGrupIn.Text) & "' "
                conn.Execute(query)
            Else
                ' The target group does not exist, so only the old group/colour pair is renamed to
                ' the new group.
                query = "UPDATE GRUP SET Grup = '" & IP(TextGrupIn.Text) & "' " _
                    & "WHERE Grup = '" & IP(Text1.Text) & "' " _
                    & "AND Warna = '" & IP(Text2.Text) & "' "
                conn.Execute(query)

                query = "UPDATE MASTERBARANG SET Grup = '" & IP(TextGrupIn.Text) & "' " _
                        & "WHERE Grup = '" & IP(Text1.Text) & "' " _
                        & "AND Warna = '" & IP(Text2.Text) & "' "
                conn.Execute(query)
            End If

        ElseIf IP(TextGrupIn.Text) <> IP(Text1.Text) And IP(TextWarnaIn.Text) <> IP(Text2.Text) _
        Then
            ' Both changed: a single UPDATE per table sets both columns on rows matching the old
            ' pair.
            query = "UPDATE GRUP SET Grup = '" & IP(TextGrupIn.Text) & "' " _
                    & ", Warna = '" & IP(TextWarnaIn.Text) & "' " _
                    & "WHERE Grup = '" & IP(Text1.Text) & "' " _
                    & "AND Warna = '" & IP(Text2.Text) & "' "
            conn.Execute(query)

            query = "UPDATE MASTERBARANG SET Grup = '" & IP(TextGrupIn.Text) & "' " _
                    & ", Warna = '" & IP(TextWarnaIn.Text) & "' " _
                    & "WHERE Grup = '" & IP(Text1.Text) & "' " _
                    & "AND Warna = '" & IP(Text2.Text) & "' "
            conn.Execute(query)
        End If

        ' Runs after every branch and moves all MASTERBARANG rows of the old group to the new one,
        ' whatever their colour. If the group is unchanged, it writes back the same value.
        query = "UPDATE MASTERBARANG SET Grup = '" & IP(TextGrupIn.Text) & "' " _
                & "WHERE Grup = '" & IP(Text1.Text) & "' "
        conn.Execute(query)

        ' Runs only when the combo differs from the stored printer name. It filters on the new
        ' group and colour, so it must come after the renames above or it would miss the renamed
        ' row.
        If ComboPrinterName.Text <> TextPrinterName.Text Then
            query = "select PRINTERNAME_ID from PRINTERNAME where PRINTERNAME = '" _
                    & IP(ComboPrinterName.Text) & "' "
            SQLCommand(conn, rs_cek, query)
            If rs_cek.EOF = False Then
                ' The found PRINTERNAME_ID is stored. An unknown printer name blanks the column
                ' instead.
                query = "UPDATE GRUP SET PRINTERNAME_ID= '" & IA(rs_cek(0).Value) _
                        & "' WHERE Grup = '" & IP(TextGrupIn.Text) & "' " _
                        & "AND Warna = '" & IP(TextWarnaIn.Text) & "' "
                conn.Execute(query)
            Else
                query = "UPDATE GRUP SET PRINTERNAME_ID= '' WHERE Grup = '" _
                    & IP(TextGrupIn.Text) & "' " _
                    & "AND Warna = '" & IP(TextWarnaIn.Text) & "' "
                conn.Execute(query)
            End If
        End If

        ShowMsgBox("Data is updated")

        ' Returns the panel to add mode by showing the add button and hiding this one.
        Clear_Set()
        ButtonWarna.BackColor = System.Drawing.Color.Black
        ButtonTambahGrup.Visible = True
        ButtonSetGrup.Visible = False

        ' Saves the grid's current row index before Fill_DataGridGrup rebinds the grid, then
        ' scrolls back to the same index. The position is an index, not a key, so a reordered
        ' result can land on a different group.
        Dim currencyManager As CurrencyManager = _
                 CType(Me.BindingContext(DataGridGrup.DataSource, DataGridGrup.DataMember), CurrencyManager)
        Dim iRec As Integer = currencyManager.Position
        Fill_DataGridGrup()
        DataGridGrup.ScrollToRow(iRec)

    End Sub

    ''' <summary>
    ''' Checking CBJual clears CBOpen. Unchecking CBOpen re-checks CBJual, so changes made through
    ''' CBOpen always leave exactly one of the two checked. Unchecking CBJual directly can leave
    ''' both unchecked.
    ''' </summary>
    Private Sub CBJual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBJual.CheckedChanged
        If CBJual.CheckState = CheckState.Checked Then
            CBOpen.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Inventory excludes package and recipe. Their handlers uncheck CBInventory only when they
    ''' become checked, so this cascade stops after one round.
    ''' </summary>
    Private Sub CBInventory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBInventory.CheckedChanged
        If CBInventory.CheckState = CheckState.Checked Then
            CBPaket.CheckState = CheckState.Unchecked
            CBResep.CheckState = CheckState.Unchecked
            PanelInventory.Visible = True
            CBInventory.BackColor = Color.LightGray
        Else
            PanelInventory.Visible = False
            CBInventory.BackColor = Color.WhiteSmoke
            ' Leaving inventory mode also clears CBCheck, which lives on the hidden panel.
            CBCheck.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub CBPaket_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBPaket.CheckedChanged
        If CBPaket.CheckState = CheckState.Checked Then
            CBInventory.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub CBResep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBResep.CheckedChanged
        If CBResep.CheckState = CheckState.Checked Then
            CBInventory.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub CBOpen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOpen.CheckedChanged
        If CBOpen.CheckState = CheckState.Checked Then
            CBJual.Checked = False
            PanelOpenItem.Visible = True
            ' Moves CBResep and the conversion grid down 24 pixels (168 to 192, 192 to 216) to
            ' make room for the open-item panel. The else branch moves them back.
            CBResep.Location = New System.Drawing.Point(448, 192)
            DataGridConversiBarang.Location = New System.Drawing.Point(448, 216)
        Else
            CBJual.Checked = True
            PanelOpenItem.Visible = False
            CBResep.Location = New System.Drawing.Point(448, 168)
            DataGridConversiBarang.Location = New System.Drawing.Point(448, 192)
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the search dialog modally with the combo text as the search term. The result is
    ''' read before Dispose. An empty result clears the combo.
    ''' </summary>
    Private Sub ComboItem_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim FormSearchItem As New FormCariBarang(formMain, "MasterItem", 1)
            FormSearchItem.LabelJudul.Text = "Master"
            FormSearchItem.TextBarang.Text = IP(ComboItem.Text)
            FormSearchItem.CBOp.Text = "NO"
            FormSearchItem.ShowDialog()

            If FormSearchItem.returnBarang <> "" Then
                ComboItem.Text = FormSearchItem.returnBarang
                Highlight_Text(TextJumlah)
            Else
                ComboItem.Text = ""
            End If
            FormSearchItem.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the ID by exact name. If nothing matches, TextItem keeps its previous value unless
    ''' the combo is empty.
    ''' </summary>
    Private Sub ComboItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboItem.SelectedIndexChanged
        Dim rs As New ADODB.Recordset

        query = "select MasterBarang_ID from MasterBarang where Nama = '" & IP(ComboItem.Text) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            TextItem.Text = rs("MasterBarang_ID").Value
        End If

        ' Done after the lookup so that an empty name always ends with an empty ID.
        If ComboItem.Text = "" Then
            TextItem.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Each search checkbox refills the grid and keeps focus on itself. Unchecking a sibling fires
    ''' that sibling's handler, so checking CBPaketCari while CBInventoryCari is checked refills the
    ''' grid twice.
    ''' </summary>
    Private Sub CBPaketCari_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBPaketCari.CheckedChanged
        Fill_DataGridStok()
        CBPaketCari.Select()

        If CBPaketCari.CheckState = CheckState.Checked Then
            CBInventoryCari.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub CBAktifCari_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBAktifCari.CheckedChanged
        Fill_DataGridStok()
        CBAktifCari.Select()
    End Sub

    Private Sub CBInventoryCari_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBInventoryCari.CheckedChanged
        Fill_DataGridStok()
        CBInventoryCari.Select()

        If CBInventoryCari.CheckState = CheckState.Checked Then
            CBPaketCari.CheckState = CheckState.Unchecked
            CBResepCari.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub CBOpenCari_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOpenCari.CheckedChanged
        Fill_DataGridStok()
        CBOpenCari.Select()

        ' The parent-item combo is shown only while the open-item filter is checked. Hiding it
        ' also clears its text so a stale name is not kept.
        If CBOpenCari.CheckState = CheckState.Checked Then
            ComboItemCari.Visible = True
        ElseIf CBOpenCari.CheckState = CheckState.Unchecked Then
            ComboItemCari.Visible = False
            ComboItemCari.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' The combo-based filters only refill the grid. Their values are presumably read by
    ''' Fill_DataGridStok.
    ''' </summary>
    Private Sub CBActive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBActive.SelectedIndexChanged
        Fill_DataGridStok()
    End Sub

    Private Sub CBSales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBSales.SelectedIndexChanged
        Fill_DataGridStok()
    End Sub

    Private Sub CBOut_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOut.SelectedIndexChanged
        Fill_DataGridStok()
    End Sub

    Private Sub CBPacket_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBPacket.SelectedIndexChanged
        Fill_DataGridStok()
    End Sub

    Private Sub CBInv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBInv.SelectedIndexChanged
        Fill_DataGridStok()
    End Sub

    Private Sub CBOp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOp.SelectedIndexChanged
        Fill_DataGridStok()

        ' Exact, case-sensitive comparison: only the text "YES" reveals the parent-item combo.
        If CBOp.Text = "YES" Then
            ComboItemCari.Visible = True
        Else
            ComboItemCari.Visible = False
            ComboItemCari.Text = ""
        End If
    End Sub

    Private Sub CBRecipe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBRecipe.SelectedIndexChanged
        Fill_DataGridStok()
    End Sub

    Private Sub CBResepCari_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBResepCari.CheckedChanged
        Fill_DataGridStok()
        CBResepCari.Select()

        If CBResepCari.CheckState = CheckState.Checked Then
            CBInventoryCari.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub CBJualCari_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBJualCari.CheckedChanged
        Fill_DataGridStok()
        CBJualCari.Select()
    End Sub

    ''' <summary>
    ''' Works like the ComboItem lookup but writes TextIndukIDCari and then refills the grid, so the
    ''' new ID is set before Fill_DataGridStok runs.
    ''' </summary>
    Private Sub ComboItemCari_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboItemCari.SelectedIndexChanged
        Dim rs As New ADODB.Recordset

        query = "select MasterBarang_ID from MasterBarang where Nama = '" & IP(ComboItemCari.Text) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            TextIndukIDCari.Text = rs("MasterBarang_ID").Value
        End If

        If ComboItemCari.Text = "" Then
            TextIndukIDCari.Text = ""
        End If

        Fill_DataGridStok()

    End Sub

    Private Sub CBOutOfOrderCari_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOutOfOrderCari.CheckedChanged
        Fill_DataGridStok()
        CBOutOfOrderCari.Select()
    End Sub

    ''' <summary>
    ''' The Static generator is created once per form instance and reused, so quick successive calls
    ''' do not repeat a seed. Next excludes Max, so GetRandom(0, 200) returns 0 to 199.
    ''' </summary>
    Public Function GetRandom(ByVal Min As Integer, ByVal Max As Integer) As Integer
        Static Generator As System.Random = New System.Random()
        Return Generator.Next(Min, Max)
    End Function

    Private Sub ButtonRandom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRandom.Click
        ' Red and blue range over 0–199 and green over 0–149. The text is stored as "r;g;b", for
        ' example "120;45;180", and FromArgb with three arguments gives an opaque colour.
        Dim r As Integer = GetRandom(0, 200)
        Dim g As Integer = GetRandom(0, 150)
        Dim b As Integer = GetRandom(0, 200)
        TextWarna.Text = CStr(r) & ";" & CStr(g) & ";" & CStr(b)
        TextColor.BackColor = Color.FromArgb(r, g, b)
    End Sub

    ''' <summary>
    ''' Same as ButtonRandom_Click but fills the group-colour inputs used by ButtonSetGrup_Click.
    ''' </summary>
    Private Sub ButtonRandomGrup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRandomGrup.Click
        Dim r As Integer = GetRandom(0, 200)
        Dim g As Integer = GetRandom(0, 150)
        Dim b As Integer = GetRandom(0, 200)
        TextWarnaIn.Text = CStr(r) & ";" & CStr(g) & ";" & CStr(b)
        TextColorIn.BackColor = Color.FromArgb(r, g, b)
    End Sub

    Private Sub nametxt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextSetNamaLain.KeyDown, TextMaxStok.KeyDown, TextMinStok.KeyDown, TextBarCode.KeyDown, ComboSetSubGrup.KeyDown, TextPrice.KeyDown, ComboUnit.KeyDown, ComboSetGrup.KeyDown, TextSetNama.KeyDown, TextTransaksiPoint.KeyDown, TextToleranceSupplier.KeyDown
        'Pressing the Enter key should behave like the Tab key
        If e.KeyCode = Keys.Enter Then
            ' Arguments mean forward, tab stops only, nested controls included, and wrap around,
            ' so Enter on the last field jumps back to the first.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

End Class
