Imports ADODB
Partial Public Class FormMasterBarang
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a new item from the setup fields. The checks run in a fixed order and stop at the first
    ''' failure: name, group, the six numeric fields, a duplicate name, then the open-item parent.
    ''' Rows are written only after every check passes: first the item, then an OpenItem link, then
    ''' the group and its color, then the conversion rows from the grid.
    ''' </summary>
    Private Sub ButtonTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTambah.Click

        Dim rs As New Recordset
        Dim rs2 As New Recordset

        If TextSetNama.Text = "" Then
            ShowMsgBox("Name cannot be empty")
            Exit Sub
        ElseIf ComboSetGrup.Text = "" Then
            ShowMsgBox("Group cannot be empty")
            Exit Sub
        ElseIf Not IsNumeric(IA(TextMinStok.Text)) Then
            ShowMsgBox("Minimum stock must be a number")
            Exit Sub
        ElseIf Not IsNumeric(IA(TextMaxStok.Text)) Then
            ShowMsgBox("Maximum stock must be a number")
            Exit Sub
        ElseIf Not IsNumeric(IA(TextPrice.Text)) Then
            ShowMsgBox("Price must be a number")
            Exit Sub
        ElseIf Not IsNumeric(IA(TextCapital.Text)) Then
            ShowMsgBox("Capital must be a number")
            Exit Sub
        ElseIf Not IsNumeric(IA(TextTransaksiPoint.Text)) Then
            ShowMsgBox("Re transaction point must be a number")
            Exit Sub
        ElseIf Not IsNumeric(IA(TextToleranceSupplier.Text)) Then
            ShowMsgBox("Tolerance supplier must be a number")
            Exit Sub
        End If

        ' Item names must be unique. An exact name match in masterbarang stops the add before
        ' anything is written.
        query = "select * from masterbarang " & _
                "where nama = '" & IP(TextSetNama.Text) & "' "

        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            ShowMsgBox("Item [" & TextSetNama.Text & "] already existed")
            Exit Sub
        End If

        ' With no parent item chosen, the open-item box is forced off, so the OpenItem insert
        ' below cannot run. A chosen parent must exist and must have statusopenitem 0, so this
        ' path never links an open item to another open item.
        If ComboItem.Text = "" Then
            CBOpen.CheckState = CheckState.Unchecked
        Else
            query = "select masterbarang_id from masterbarang " & _
                    "where nama = '" & IP(ComboItem.Text) & "' " & _
                    "and statusopenitem = 0 "
            SQLCommand(conn, rs, query)
            If rs.EOF Then
                ShowMsgBox("Item can not be found or can not open item either")
                ComboItem.Select()
                Exit Sub
            End If
        End If

        ' The arguments are positional, so their order must match the Barang constructor. The
        ' eight check boxes are passed as their CheckState values.
        Dim masterBarang As New Barang(conn,
                                       IP(TextSetNama.Text),
                                       IP(TextSetNamaLain.Text),
                                       IP(ComboSetGrup.Text),
                                       IP(ComboSetSubGrup.Text),
                                       IP(TextBarCode.Text),
                                       IP(ComboUnit.Text),
                                       IA(TextMinStok.Text),
                                       IA(TextMaxStok.Text),
                                       IA(TextTransaksiPoint.Text),
                                       IA(TextToleranceSupplier.Text),
                                       IA(TextPrice.Text),
                                       IP(TextWarna.Text),
                                       CBPaket.CheckState,
                                       CBAktif.CheckState,
                                       CBInventory.CheckState,
                                       CBOpen.CheckState,
                                       CBResep.CheckState,
                                       CBJual.CheckState,
                                       CBOutOfOrder.CheckState,
                                       CBCheck.CheckState)
        ' The new item's ID is looked up by name, which the duplicate check above kept unique.
        ' itemID is then reused for the OpenItem row and every CONVERSIBARANG row.
        query = "select MasterBarang_ID from masterbarang " & _
                "where nama = '" & IP(TextSetNama.Text) & "' "

        'save data OpenItem
        SQLCommand(conn, rs, query)
        Dim itemID As String
        itemID = rs.Fields(0).Value
        If Not rs.EOF Then
            ' The link row holds the new item's ID, the text of TextItem, the TextJumlah amount
            ' and a fixed 1.
            If CBOpen.CheckState = CheckState.Checked And ComboItem.Text <> "" Then
                query = "INSERT INTO OpenItem " & _
                        "VALUES('" & itemID & "','" & IP(TextItem.Text) & "'," & IA(TextJumlah.Text) & ",1 ) "

                conn.Execute(query)
            End If
        End If

        'save data GRUP
        query = "select * from GRUP " & _
                "where Grup = '" & IP(ComboSetGrup.Text) & "' "
        SQLCommand(conn, rs, query)
        ' An existing group changes only when the chosen color differs from TextWarnaAsal. In that
        ' case the group and every masterbarang row in it take the new color, so the items of one
        ' group share its color. A new group is inserted with the color and an empty printer ID.
        If Not rs.EOF Then
            If TextWarna.Text <> TextWarnaAsal.Text Then
                query = "UPDATE GRUP SET Warna = '" & IP(TextWarna.Text) & "' " & _
                        "WHERE Grup = '" & IP(ComboSetGrup.Text) & "' "
                conn.Execute(query)
                query = "UPDATE MASTERBARANG SET Warna = '" & IP(TextWarna.Text) & "' " & _
                        "WHERE Grup = '" & IP(ComboSetGrup.Text) & "' "
                conn.Execute(query)
            End If
        Else
            query = "INSERT INTO GRUP VALUES('" & IP(ComboSetGrup.Text) & "'," & _
                    "'" & IP(TextWarna.Text) & "','') "
            conn.Execute(query)
        End If


        'save data CONVERSIBARANG
        Dim cbl As CurrencyManager = CType(Me.BindingContext(DataGridConversiBarang.DataSource, DataGridConversiBarang.DataMember), CurrencyManager)
        Dim dv As DataView = CType(cbl.List, DataView)
        Dim drv As DataRow
        Dim i As Integer = 0
        Dim harga As Double
        Dim ipu As Double
        Dim satuan As String
        Dim satuanStr As String
        Dim jual As Integer
        If cbl.Count > 0 AndAlso TextSetNama.Text <> "" Then
            While i < cbl.Count
                drv = dv(i).Row
                ' Quantity 1 is always stored for Unit1, and the base unit comes from ComboUnit
                ' rather than the row. Each row therefore reads as 1 Unit1 equals Jumlah2 of the
                ' base unit, e.g. 1 BOX = 12 PCS.
                ipu = 1
                Dim jumlah As Double
                jumlah = IA(drv("Jumlah2").ToString)

                satuan = IP(drv("Unit1").ToString)
                satuanStr = IP(ComboUnit.Text)

                harga = IA(drv("Harga").ToString)
                ' The Jual cell's text is "True" only for a checked Boolean. False and DBNull both
                ' save 0.
                If IP(drv("Jual").ToString) = "True" Then
                    jual = 1
                Else
                    jual = 0
                End If
                query = "INSERT INTO CONVERSIBARANG " & _
                        "VALUES('" & itemID & _
                        "','" & ipu & "','" & _
                        satuan & "'," & _
                        "'" & jumlah & "','" & _
                        satuanStr & "','" & _
                        harga & "','" & _
                        jual & "') "
                conn.Execute(query)

                i = i + 1
            End While
            ' Clearing the dataset empties the conversion grid, so the next item starts with no
            ' rows.
            DataSet.Clear()
        End If


        ShowMsgBox("Data are successfully added")
        ButtonWarna.BackColor = Color.Black

        ' The stock grid's current row is remembered before the refresh and scrolled back to
        ' afterwards, so the user keeps their place. Add_Combo runs first so the new name, group
        ' and unit appear in the lists.
        Dim cm As CurrencyManager = CType(Me.BindingContext(DataGridStok.DataSource, DataGridStok.DataMember), CurrencyManager)
        Dim position As Integer = cm.Position

        Add_Combo()
        Fill_DataGridStok()
        DataGridStok.ScrollToRow(position)
        Clear_Set()

    End Sub

    ''' <summary>
    ''' Clears the setup fields and reloads the conversion rows for the ID in TextMBID, which drops
    ''' any unsaved grid edits.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        Clear_Set()
        Fill_DataGridConversiBarang()

    End Sub

    ''' <summary>
    ''' Autocompletes the group from existing masterbarang values. An exact match is tried first,
    ''' then a prefix match with %. On a hit the text becomes the stored value and the part past
    ''' what was typed is selected. For example, typing "Dri" when a group "Drinks" exists shows
    ''' "Drinks" with "nks" selected, so the next keystroke replaces it.
    ''' </summary>
    Private Sub ComboSetGrup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSetGrup.TextChanged

        Dim s As String
        Dim SqlStmt As String
        Dim rs As New Recordset

        ' The KeyDown handlers clear keyChange for Backspace, Delete and Space. Skipping one pass
        ' here lets those keys edit the text without autocomplete filling it back in. All three
        ' combos share the flag.
        If Not keyChange Then
            keyChange = True
            Exit Sub
        End If

        If ComboSetGrup.Text = "" Then
            Exit Sub
        End If

        s = ComboSetGrup.Text
        SqlStmt = "SELECT TOP 1 GRUP FROM MASTERBARANG " & _
                  "WHERE GRUP Like '" & IP(s) & "' "
        SQLCommand(conn, rs, SqlStmt)

        If rs.EOF Then
            SqlStmt = "SELECT TOP 1 GRUP FROM MASTERBARANG " & _
                      "WHERE GRUP Like '" & IP(s) & "%' "
            SQLCommand(conn, rs, SqlStmt)
        End If


        If Not rs.EOF Then
            ComboSetGrup.Text = IP(rs.Fields(0).Value)
            ComboSetGrup.SelectionStart = Len(s)
            ComboSetGrup.SelectionLength = Len(ComboSetGrup.Text)
        End If

    End Sub

    ''' <summary>
    ''' Backspace, Delete and Space turn off the next autocomplete pass. The TextChanged handler
    ''' turns it back on.
    ''' </summary>
    Private Sub ComboSetGrup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboSetGrup.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = False
        End If

    End Sub

    ''' <summary>
    ''' Same autocomplete as the group combo, over SubGrup values.
    ''' </summary>
    Private Sub ComboSetSubGrup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSetSubGrup.TextChanged

        Dim s As String
        Dim SqlStmt As String
        Dim rs As New Recordset

        If Not keyChange Then
            keyChange = True
            Exit Sub
        End If

        If ComboSetSubGrup.Text = "" Then
            Exit Sub
        End If

        s = ComboSetSubGrup.Text
        SqlStmt = "SELECT TOP 1 SubGrup FROM MASTERBARANG " & _
                  "WHERE SubGrup Like '" & IP(s) & "' "
        SQLCommand(conn, rs, SqlStmt)
        If rs.EOF Then
            SqlStmt = "SELECT TOP 1 SubGrup FROM MASTERBARANG " & _
                      "WHERE SubGrup Like '" & IP(s) & "%' "
            SQLCommand(conn, rs, SqlStmt)
        End If

        If Not rs.EOF Then
            ComboSetSubGrup.Text = IP(rs.Fields(0).Value)
            ComboSetSubGrup.SelectionStart = Len(s)
            ComboSetSubGrup.SelectionLength = Len(ComboSetSubGrup.Text)
        End If

    End Sub

    Private Sub ComboSetSubGrup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboSetSubGrup.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = False
        End If

    End Sub

    ''' <summary>
    ''' Same autocomplete over Satuan values. The unit chosen here also becomes Unit2 of every
    ''' conversion row saved.
    ''' </summary>
    Private Sub ComboUnit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboUnit.TextChanged

        Dim s As String
        Dim SqlStmt As String
        Dim rs As New Recordset

        If Not keyChange Then
            keyChange = True
            Exit Sub
        End If

        If ComboUnit.Text = "" Then
            Exit Sub
        End If

        s = ComboUnit.Text
        SqlStmt = "SELECT TOP 1 Satuan FROM MASTERBARANG " & _
                  "WHERE Satuan Like '" & IP(s) & "' "
        SQLCommand(conn, rs, SqlStmt)
        If rs.EOF Then
            SqlStmt = "SELECT TOP 1 Satuan FROM MASTERBARANG " & _
                      "WHERE Satuan Like '" & IP(s) & "%' "
            SQLCommand(conn, rs, SqlStmt)
        End If

        If Not rs.EOF Then
            ComboUnit.Text = IP(rs.Fields(0).Value)
            ComboUnit.SelectionStart = Len(s)
            ComboUnit.SelectionLength = Len(ComboUnit.Text)
        End If

    End Sub

    Private Sub ComboUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboUnit.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = False
        End If

    End Sub

    Private Sub ComboGudang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = False
        End If

    End Sub

    ''' <summary>
    ''' Picks a group color and stores it as "r;g;b", e.g. orange (255,165,0) gives "255;165;0".
    ''' TextColor shows a preview. This text is what the GRUP and MASTERBARANG Warna columns receive
    ''' on save.
    ''' </summary>
    Private Sub ButtonWarna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWarna.Click

        Dim A As Integer
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer

        ' Fields change only on OK, so cancelling the dialog keeps the previous color text and
        ' preview.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            With ColorDialog1.Color
                r = .R.ToString
                g = .G.ToString
                b = .B.ToString
                A = .A.ToString
            End With
            TextWarna.Text = r & ";" & g & ";" & b
            TextColor.BackColor = Color.FromArgb(r, g, b)
        End If

    End Sub

    ''' <summary>
    ''' Reloads the combo lists, then switches to the group panel, which refills the group grid.
    ''' </summary>
    Private Sub ButtonGrup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGrup.Click

        Add_Combo()
        Grup_Panel()

    End Sub

    ''' <summary>
    ''' Adds a group from the group panel. Name and color are required, and the name must not
    ''' already exist in GRUP.
    ''' </summary>
    Private Sub ButtonTambahGrup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTambahGrup.Click

        If TextGrupIn.Text = "" Then

            ShowMsgBox("Group cannot be empty")
            Exit Sub

        ElseIf TextWarnaIn.Text = "" Then

            ShowMsgBox("Color cannot be empty")
            Exit Sub

        End If

        query = "select * from GRUP " & _
                "where Grup = '" & IP(TextGrupIn.Text) & "' "
        SQLCommand(conn, rs1, query)
        If Not rs1.EOF Then
            ShowMsgBox("Group is already exist")
            Exit Sub
        End If
        ' The printer ID stored with the group is looked up by the chosen printer name. If no
        ' printer matches, the group gets an empty printer ID, as groups created by the item add
        ' do.
        query = "select Distinct PrinterName_ID from PRINTERNAME " & _
                "where PrinterName = '" & IP(ComboPrinterName.Text) & "' "
        SQLCommand(conn, rs1, query)
        If Not rs1.EOF Then
            query = "INSERT INTO GRUP VALUES ('" & IP(TextGrupIn.Text) & "'," & _
                    "'" & IP(TextWarnaIn.Text) & "','" & _
                    IA(rs1.Fields(0).Value) & "')"
            conn.Execute(query)
        Else
            query = "INSERT INTO GRUP VALUES ('" & IP(TextGrupIn.Text) & "'," & _
                                               "'" & IP(TextWarnaIn.Text) & "','')"
            conn.Execute(query)
        End If

        ShowMsgBox("Data are successfully added")

        ' Keeps the group grid's place across the refill, as the item add does for the stock grid.
        Dim cm As CurrencyManager = CType(Me.BindingContext(DataGridGrup.DataSource, DataGridGrup.DataMember), CurrencyManager)
        Dim position As Integer = cm.Position

        Fill_DataGridGrup()
        DataGridGrup.ScrollToRow(position)
        Clear_Set()

        ' Resets the group color button, as the item add resets ButtonWarna.
        ButtonWarnaIn.BackColor = Color.Black

    End Sub

    Private Sub ButtonWarnaIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWarnaIn.Click

        Dim A As Integer
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer

        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            With ColorDialog1.Color
                r = .R.ToString
                g = .G.ToString
                b = .B.ToString
                A = .A.ToString
            End With
            TextWarnaIn.Text = r & ";" & g & ";" & b
            TextColorIn.BackColor = Color.FromArgb(r, g, b)
        End If

    End Sub

    ''' <summary>
    ''' Cancels group editing and returns the panel to add mode, with the add button shown and the
    ''' set button hidden.
    ''' </summary>
    Private Sub ButtonBatalGrup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatalGrup.Click

        Clear_Set()
        ButtonTambahGrup.Visible = True
        ButtonSetGrup.Visible = False

    End Sub

End Class
