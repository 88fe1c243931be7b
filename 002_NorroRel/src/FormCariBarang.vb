' Runs an item lookup dialog over the MasterBarang table, with a small panel for entering a new
' Barang row. The caller reads the chosen item from the public return fields after the form
' closes. Fill_DataGrid rebuilds the grid from the filter controls through SqlClient and myConn.
' Point lookups and autocomplete go through ADO and conn via OpenQuery. Grid selection copies the
' row's name and ID into TextBox1 and TextBox2, and ProcessCmdKey reads those two boxes when Enter
' is pressed. StatusLoad keeps the grid from querying until Load has finished.
Imports System.Data.SqlClient

Public Class FormCariBarang
    Public formMain As FormMain
    Public conn As ADODB.Connection
    ''' <summary>
    ''' Shared recordset reused by Add_Combo, ProcessCmdKey and ButtonSimpan_Click; OpenQuery closes
    ''' it before each reuse.
    ''' </summary>
    Dim rs1 As New ADODB.Recordset
    Dim rs2 As New ADODB.Recordset
    Dim query As String
    Dim ds As New DataSet
    Dim adap As New SqlDataAdapter
    Dim StatusRetail As Integer
    ''' <summary>
    ''' Starts False, so the first text change in TextMerk or ComboUnit is never autocompleted. Both
    ''' controls share this one flag.
    ''' </summary>
    Dim keyChange As Boolean
    ''' <summary>
    ''' Results for the caller, read after Close. They stay empty when the dialog closes without a
    ''' pick, for example on Escape.
    ''' </summary>
    Public returnKode As String = ""
    Public returnBarang As String = ""
    Public returnMerk As String = ""
    Public returnGrup As String = ""
    Public returnSatuan As String = ""
    ''' <summary>
    ''' Compared in Fill_DataGrid; the value "PO" narrows the item list.
    ''' </summary>
    Dim Caller As String = ""
    ''' <summary>
    ''' Stays 0 until Load finishes, which makes Fill_DataGrid a no-op for control events raised
    ''' while the form is being built.
    ''' </summary>
    Dim StatusLoad As Integer = 0

    ''' <summary>
    ''' The fields are assigned before InitializeComponent, so conn, StatusRetail and Caller are
    ''' already set if a designer-raised event reaches the handlers.
    ''' </summary>
    Public Sub New(ByVal frmMain As FormMain, ByVal frmCaller As String, ByVal Retail As Integer)
        formMain = frmMain
        conn = formMain.conn
        StatusRetail = Retail
        Caller = frmCaller
        InitializeComponent()

    End Sub

    Private Sub FormCariBarang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Returns at once because StatusLoad is still 0. Later filter events find the flag raised
        ' and rebuild the grid.
        Fill_DataGrid()
        StatusLoad = 1
        CBActive.Text = "YES"
    End Sub

    ''' <summary>
    ''' Refills the group, brand and unit pick lists from distinct non-blank Barang values whose ID
    ''' starts with GID. Each list gets a leading blank entry so "no value" stays selectable.
    ''' </summary>
    Public Sub Add_Combo()
        ComboGrup.Items.Clear()
        ComboGrup.Items.Add("")
        query = "SELECT DISTINCT Grup " & _
                "FROM Barang WHERE Grup <> '' AND Barang_ID LIKE '" & GID & "%' ORDER BY Grup "
        SQLCommand(conn, rs1, query)

        While Not rs1.EOF
            ComboGrup.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)
        End While

        TextMerk.Items.Clear()
        TextMerk.Items.Add("")
        query = "SELECT DISTINCT Merk " & _
                "FROM Barang WHERE Merk <> '' AND Barang_ID LIKE '" & GID & "%' ORDER BY Merk "
        SQLCommand(conn, rs1, query)

        While Not rs1.EOF
            TextMerk.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)
        End While

        ComboUnit.Items.Clear()
        ComboUnit.Items.Add("")
        query = "SELECT DISTINCT Unit " & _
                "FROM Barang WHERE Unit <> '' AND Barang_ID LIKE '" & GID & "%' ORDER BY Unit "
        SQLCommand(conn, rs1, query)

        While Not rs1.EOF
            ComboUnit.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)
        End While
    End Sub

    ''' <summary>
    ''' Runs sql with positional ? placeholders bound in the order the values are passed. Each value
    ''' is sent as a wide-string input parameter.
    ''' </summary>
    Private Sub OpenQuery(ByVal rs As ADODB.Recordset, ByVal sql As String, ByVal ParamArray values() As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conn
        cmd.CommandText = sql
        For Each v As String In values
            ' The declared size is at least 1, so an empty string still gets a nonzero size.
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, v.Length), v))
        Next
        ' ADO cannot open a recordset that is already open, so a reused recordset is closed first.
        If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then
            rs.Close()
        End If
        rs.Open(cmd)
    End Sub

    ''' <summary>
    ''' Intercepts Escape and Enter for the whole form before the focused control sees them.
    ''' Returning True swallows the key.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim processed As Boolean = False
        Select Case keyData
            Case Keys.Escape
                Me.Close()

                processed = True
            Case Keys.Return
                ' While the new-item panel is shown, Enter is left to the field KeyDown handlers,
                ' which move focus along the entry chain.
                If PanelBaru.Visible = True Then
                    Return False
                End If
                ' Lets TextBarang_KeyDown handle Enter itself and pick the first grid row.
                If TextBarang.Focused = True Then
                    Return False
                End If

                ' TextBox1 holds the name and TextBox2 holds the ID of the row last selected in
                ' the grid. The values are passed ID first to match the order of the placeholders.
                If TextBox1.Text <> "" Then
                    query = "select * from MasterBarang where MasterBarang_ID = ? " & _
                            "and Nama = ? "
                    OpenQuery(rs1, query, TextBox2.Text, TextBox1.Text)

                    ' Enter is swallowed even when no row matches, and the form then stays open.
                    If Not rs1.EOF Then
                        returnKode = IP(rs1.Fields("Barcode").Value)
                        returnBarang = IP(rs1.Fields("Nama").Value)
                        returnGrup = IP(rs1.Fields("Grup").Value)
                        returnSatuan = IP(rs1.Fields("Satuan").Value)
                        Me.Close()

                    End If

                End If

                processed = True
        End Select
        Return processed
    End Function

    ''' <summary>
    ''' Builds the MasterBarang query from every filter control, fills ds through myConn, and
    ''' restyles the grid. The SELECT column order fixes the column-style indexes below and the
    ''' positional reads in DataGrid1_CurrentCellChanged.
    ''' </summary>
    Public Sub Fill_DataGrid()
        If StatusLoad = 0 Then
            Exit Sub
        End If
        query = "SELECT MASTERBARANG_ID, NAMA 'ITEM NAME', NAMALAIN 'DESCRIPTION', GRUP 'GROUP', " & _
        "SUBGRUP 'SUB GROUP', " & _
       "BARCODE, SATUAN 'UNIT', " & _
       "STATUSPAKET 'BNDL', STATUSINVENTORY 'INV', " & _
       "STATUSOPENITEM 'OPEN', STATUSRESEP 'RECP' " & _
       "FROM MASTERBARANG "

        ' This checkbox and the CBActive combo both add a StatusAktif condition joined by AND.
        ' When they differ, for example unchecked plus "YES", the query asks for 0 and 1 at once
        ' and returns no rows.
        If CBAktifCari.Checked = True Then
            query = query & "WHERE StatusAktif = 1 "
        Else
            query = query & "WHERE StatusAktif = 0 "
        End If

        If Caller = "PO" Then
            ' Purchase-order callers never see bundle or recipe items.
            query = query & "AND STATUSPAKET = 0 AND STATUSRESEP = 0 "
        End If

        If TextBarang.Text <> "" Then
            ' Uses named SqlClient parameters, bound after the adapter is created.
            query = query & "AND (Nama LIKE @nama " & _
                            "OR NamaLain LIKE @namaLain) "
        End If

        ' Every YES/NO combo follows the same pattern. Blank skips the filter, "YES" requires 1,
        ' and any other text requires 0.
        If CBActive.Text <> "" Then
            If CBActive.Text = "YES" Then
                query = query & "AND StatusAktif = 1 "
            Else
                query = query & "AND StatusAktif = 0 "
            End If
        End If

        If CBSales.Text <> "" Then
            If CBSales.Text = "YES" Then
                query = query & "AND StatusJual = 1 "
            Else
                query = query & "AND StatusJual = 0 "
            End If
        End If

        If CBOut.Text <> "" Then
            If CBOut.Text = "YES" Then
                query = query & "AND StatusOutOfOrder = 1 "
            Else
                query = query & "AND StatusOutOfOrder = 0 "
            End If
        End If

        If CBPacket.Text <> "" Then
            If CBPacket.Text = "YES" Then
                query = query & "AND StatusPaket = 1 "
            Else
                query = query & "AND StatusPaket = 0 "
            End If
        End If

        If CBInv.Text <> "" Then
            If CBInv.Text = "YES" Then
                query = query & "AND StatusInventory = 1 "
            Else
                query = query & "AND StatusInventory = 0 "
            End If
        End If

        If CBOp.Text <> "" Then
            If CBOp.Text = "YES" Then
                query = query & "AND StatusOpenItem = 1 "
            Else
                query = query & "AND StatusOpenItem = 0 "
            End If
        End If

        If CBRecipe.Text <> "" Then
            If CBRecipe.Text = "YES" Then
                query = query & "AND StatusResep = 1 "
            Else
                query = query & "AND StatusResep = 0 "
            End If
        End If

        query = query & "ORDER BY MASTERBARANG_ID, NAMA "
        ' Empties the old result and styles before refilling. A second style with the same
        ' MappingName cannot be added while the old one remains.
        ds.Clear()
        DataGrid1.TableStyles.Clear()

        adap = New SqlDataAdapter(query, myConn)
        If TextBarang.Text <> "" Then
            ' Nama matches anywhere, while NamaLain must start with the text. For example, "ayam"
            ' finds Nama "nasi ayam" but not NamaLain "nasi ayam".
            adap.SelectCommand.Parameters.AddWithValue("@nama", "%" & TextBarang.Text & "%")
            adap.SelectCommand.Parameters.AddWithValue("@namaLain", TextBarang.Text & "%")
        End If
        adap.Fill(ds, "Table_Barang")
        DataGrid1.DataSource = ds
        DataGrid1.DataMember = "Table_Barang"

        ' The style is added after the grid is bound, so it receives one column style per query
        ' column in SELECT order.
        Dim BarangGrid As New DataGridTableStyle
        BarangGrid.MappingName = "Table_Barang"
        DataGrid1.TableStyles.Add(BarangGrid)
        Set_Color_Grid(BarangGrid)
        BarangGrid.AllowSorting = True

        ' A width of 0 hides the ID, description and barcode columns. The values still stay in the
        ' row for the return fields.
        BarangGrid.GridColumnStyles(0).Width = 0
        BarangGrid.GridColumnStyles(1).Width = 300
        BarangGrid.GridColumnStyles(2).Width = 0
        BarangGrid.GridColumnStyles(3).Width = 100
        BarangGrid.GridColumnStyles(4).Width = 100
        BarangGrid.GridColumnStyles(5).Width = 0
        BarangGrid.GridColumnStyles(6).Width = 50
        BarangGrid.GridColumnStyles(7).Width = 40
        BarangGrid.GridColumnStyles(7).Alignment = HorizontalAlignment.Center
        BarangGrid.GridColumnStyles(8).Width = 40
        BarangGrid.GridColumnStyles(8).Alignment = HorizontalAlignment.Center
        BarangGrid.GridColumnStyles(9).Width = 40
        BarangGrid.GridColumnStyles(9).Alignment = HorizontalAlignment.Center
        BarangGrid.GridColumnStyles(10).Width = 40
        BarangGrid.GridColumnStyles(10).Alignment = HorizontalAlignment.Center

    End Sub

    ''' <summary>
    ''' Highlights the whole current row and copies its name (column 1) and ID (column 0) into
    ''' TextBox1 and TextBox2 for ProcessCmdKey. The row is read through the CurrencyManager's
    ''' DataView, so it follows the user's sort. Errors such as an empty grid are ignored.
    ''' </summary>
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        Try
            DataGrid1.Select(DataGrid1.CurrentRowIndex)
            Dim myCurrencyManager As CurrencyManager = CType(Me.BindingContext(DataGrid1.DataSource, DataGrid1.DataMember), CurrencyManager)
            Dim myDataRow As DataRow
            Dim myDataView As DataView = myCurrencyManager.List
            myDataRow = myDataView.Item(myCurrencyManager.Position).Row

            TextBox1.Text = myDataRow(1).ToString
            TextBox2.Text = myDataRow(0).ToString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGrid1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Enter
        ' Entering the grid copies the current row at once, without waiting for a cell change.
        DataGrid1_CurrentCellChanged(sender, e)
    End Sub

    Private Sub DataGrid1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp
        Dim myHitTestInfo As DataGrid.HitTestInfo = DataGrid1.HitTest(New Point(e.X, e.Y))
        ' Only clicks on a cell move the current cell and highlight its row. Header and blank-area
        ' clicks change nothing.
        If myHitTestInfo.Type = DataGrid.HitTestType.Cell Then
            DataGrid1.CurrentCell = New DataGridCell(myHitTestInfo.Row, myHitTestInfo.Column)
            DataGrid1.Select(myHitTestInfo.Row)
        End If
    End Sub

    Private Sub DataGrid1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseWheel
        ' Gives the grid focus so the wheel scrolls it.
        DataGrid1.Select()
    End Sub

    ''' <summary>
    ''' Returns the double-clicked row by its column aliases, which must stay in step with the
    ''' SELECT. On an empty grid the lookup throws and a warning is shown instead.
    ''' </summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        Try
            Dim myCurrencyManager As CurrencyManager = CType(Me.BindingContext(DataGrid1.DataSource, DataGrid1.DataMember), CurrencyManager)
            Dim myDataRow As DataRow
            Dim myDataView As DataView = myCurrencyManager.List
            myDataRow = myDataView.Item(myCurrencyManager.Position).Row

            returnKode = myDataRow("BARCODE").ToString
            returnBarang = myDataRow("ITEM NAME").ToString
            returnGrup = myDataRow("GROUP").ToString
            returnSatuan = myDataRow("UNIT").ToString
            Me.Close()
        Catch ex As Exception
            WarningMsgBox("Data is empty")
        End Try
    End Sub

    Private Sub TextBarang_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBarang.TextChanged
        ' Requeries on every keystroke, then takes focus back to the search box.
        Fill_DataGrid()
        TextBarang.Select()
    End Sub

    Private Sub TextBarang_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBarang.Click
        Highlight_Text(TextBarang)
    End Sub

    Private Sub TextBarang_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBarang.Enter
        ' Clears the last grid selection, so ProcessCmdKey cannot act on a row picked before the
        ' search changed.
        TextBox1.Text = ""
        TextBox2.Text = ""

        Highlight_Text(TextBarang)
    End Sub

    Private Sub TextBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBarang.KeyDown
        ' Down arrow moves focus into the grid.
        If e.KeyCode = Keys.Down Then
            DataGrid1.Select()
        ElseIf e.KeyCode = Keys.Enter Then
            Dim myCurrencyManager As CurrencyManager = CType(Me.BindingContext(DataGrid1.DataSource, DataGrid1.DataMember), CurrencyManager)
            Dim myDataView As DataView = myCurrencyManager.List
            If myCurrencyManager.Count >= 1 Then
                ' Takes the top row of the current view, not the highlighted one. With a blank
                ' search the form closes when rows exist, but nothing is returned.
                Dim myDataRow As DataRow = myDataView.Item(0).Row
                If TextBarang.Text <> "" Then
                    returnKode = myDataRow("BARCODE").ToString
                    returnBarang = myDataRow("ITEM NAME").ToString
                    returnGrup = myDataRow("GROUP").ToString
                    returnSatuan = myDataRow("UNIT").ToString
                End If
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Autocompletes the brand. It first tries an exact LIKE match on the typed text, then a prefix
    ''' match, and selects the completed tail so the next keystroke overwrites it. For example,
    ''' typing "Ab" with only "Abc" stored gives "Abc" with "c" selected from position 2.
    ''' </summary>
    Private Sub TextMerk_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextMerk.TextChanged
        Dim IsiKode, QueryCari As String
        Dim rs As New ADODB.Recordset
        ' After Backspace, Delete or Space the next change is skipped, so removing characters is
        ' not undone by a new completion.
        If Not keyChange Then
            keyChange = True
            Exit Sub
        End If
        If TextMerk.Text = "" Then Exit Sub

        IsiKode = TextMerk.Text

        QueryCari = "SELECT MERK FROM BARANG WHERE MERK Like ? LIMIT 1"

        OpenQuery(rs, QueryCari, IsiKode)

        If rs.EOF Then
            QueryCari = "SELECT MERK FROM BARANG WHERE MERK Like ? LIMIT 1"
            OpenQuery(rs, QueryCari, IsiKode & "%")
        End If

        If Not rs.EOF Then
            TextMerk.Text = IP(rs.Fields(0).Value)
            TextMerk.SelectionStart = Len(IsiKode)
            TextMerk.SelectionLength = Len(TextMerk.Text)
        End If
        rs.Close()
    End Sub

    Private Sub TextMerk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextMerk.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = False
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter walks the new-item fields in the order Kode, Nama, Merk, Grup, Unit, then the
            ' save button.
            ComboGrup.Select()
        End If
    End Sub


    ''' <summary>
    ''' Same two-step autocomplete as TextMerk, over the Unit column, using the shared keyChange
    ''' flag.
    ''' </summary>
    Private Sub ComboUnit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboUnit.TextChanged
        Dim IsiKode, QueryCari As String
        Dim rs As New ADODB.Recordset
        If Not keyChange Then
            keyChange = True
            Exit Sub
        End If
        If ComboUnit.Text = "" Then Exit Sub

        IsiKode = ComboUnit.Text

        QueryCari = "SELECT Unit FROM BARANG WHERE Unit Like ? LIMIT 1"

        OpenQuery(rs, QueryCari, IsiKode)

        If rs.EOF Then
            QueryCari = "SELECT Unit FROM BARANG WHERE Unit Like ? LIMIT 1"
            OpenQuery(rs, QueryCari, IsiKode & "%")
        End If

        If Not rs.EOF Then
            ComboUnit.Text = IP(rs.Fields(0).Value)
            ComboUnit.SelectionStart = Len(IsiKode)
            ComboUnit.SelectionLength = Len(ComboUnit.Text)
        End If
        rs.Close()
    End Sub

    Private Sub ComboUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboUnit.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = False
        ElseIf e.KeyCode = Keys.Enter Then
            ButtonSimpan.Select()
        End If
    End Sub

    Private Sub TextKode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextNama.Select()
        End If
    End Sub

    Private Sub TextNama_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextMerk.Select()
        End If
    End Sub

    Private Sub ComboGrup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboGrup.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboUnit.Select()
        End If
    End Sub

    ''' <summary>
    ''' Rejects a blank name or a name that already exists in barang, then fills the return fields
    ''' from the entry panel and closes. This is the only path that sets returnMerk.
    ''' </summary>
    Private Sub ButtonSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSimpan.Click
        If TextNama.Text = "" Then
            WarningMsgBox("Nama kosong")
            TextNama.Select()
            Exit Sub
        End If
        query = "select * from barang where barang = ? "
        OpenQuery(rs1, query, TextNama.Text)
        If Not rs1.EOF Then
            WarningMsgBox("Item sudah ada")
            Highlight_Text(TextNama)
            Exit Sub
        End If
        ' The VALUES list is positional, so it must follow Barang's column order. The ID comes
        ' from Generate_ID and the retail flag from the constructor.
        query = "INSERT INTO Barang VALUES('" & Generate_ID(conn, "Barang") & "','" & IP(TextKode.Text) & "','" _
                & IP(TextNama.Text) & "','" & IP(ComboTipe.Text) & "','" & IP(TextMerk.Text) & "','" _
                & IP(ComboGrup.Text) & "','','','','','',''," _
                & GID & ",'',0,'" & IP(ComboUnit.Text) & "',0,0,0," & StatusRetail & ",1)"

        returnKode = IP(TextKode.Text)
        returnBarang = IP(TextNama.Text)
        returnMerk = IP(TextMerk.Text)
        returnGrup = IP(ComboGrup.Text)
        returnSatuan = IP(ComboUnit.Text)
        Me.Close()
    End Sub

    Private Sub CBAktifCari_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBAktifCari.CheckStateChanged
        ' Rebuilds the grid only once the form has loaded.
        If StatusLoad = 1 Then
            Fill_DataGrid()
        End If
    End Sub

    Private Sub CBJualCari_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBJualCari.CheckStateChanged
        If StatusLoad = 1 Then
            Fill_DataGrid()
        End If
    End Sub

    Private Sub CBOutOfOrderCari_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOutOfOrderCari.CheckStateChanged
        If StatusLoad = 1 Then
            Fill_DataGrid()
        End If
    End Sub
    Private Sub CBPaketCari_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBPaketCari.CheckStateChanged
        If StatusLoad = 1 Then
            Fill_DataGrid()
        End If
    End Sub
    Private Sub CBInventoryCari_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBInventoryCari.CheckStateChanged
        If StatusLoad = 1 Then
            Fill_DataGrid()
        End If
    End Sub
    Private Sub CBOpenCari_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOpenCari.CheckStateChanged
        If StatusLoad = 1 Then
            Fill_DataGrid()
        End If
    End Sub
    Private Sub CBResepCari_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBResepCari.CheckStateChanged
        If StatusLoad = 1 Then
            Fill_DataGrid()
        End If
    End Sub

    Private Sub CBActive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBActive.SelectedIndexChanged
        ' Fill_DataGrid's own StatusLoad check covers combo events raised before Load.
        Fill_DataGrid()
    End Sub

    Private Sub CBSales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBSales.SelectedIndexChanged
        Fill_DataGrid()
    End Sub

    Private Sub CBOut_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOut.SelectedIndexChanged
        Fill_DataGrid()
    End Sub

    Private Sub CBPacket_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBPacket.SelectedIndexChanged
        Fill_DataGrid()
    End Sub

    Private Sub CBInv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBInv.SelectedIndexChanged
        Fill_DataGrid()
    End Sub

    Private Sub CBOp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOp.SelectedIndexChanged
        Fill_DataGrid()
    End Sub

    Private Sub CBRecipe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBRecipe.SelectedIndexChanged
        Fill_DataGrid()
    End Sub
End Class
