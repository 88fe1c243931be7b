' Lets a user define a menu bundle, which is a master item from MASTERBARANG plus a list of
' component items, and stores it as one PAKET row and one PAKETDETAIL row per component. The form
' has two panels. The create panel edits the in-memory tCust table bound to DataGridPaket. The
' view panel lists saved bundles in DataGridPaketLihat and shows the components of the clicked one
' in DataGridPaketDetail. Saving runs Check_Value and then Insert_Value inside an ADODB
' transaction, and editing deletes the bundle's rows and re-inserts them under the same id.
' TextPOID carries the id picked in the view panel, TextNomorPO carries the id being written, and
' a visible LabelEditProgram marks edit mode.
Imports ADODB
Imports System.Data
Imports System.Data.SqlClient
Public Class FormPaket
    Inherits System.Windows.Forms.Form
    Public formMain As FormMain
    Public conn As ADODB.Connection
    ''' <summary>
    ''' Scratch SQL text shared by nearly every method; each one overwrites it, so its value only
    ''' matters right after it is assigned.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Starts False and is only ever set to True, so the first TextChanged of ComboPaket skips the
    ''' autocomplete lookup and every later change runs it.
    ''' </summary>
    Dim keychange As Boolean
    Private ds As DataSet = New DataSet()
    Private adap As SqlDataAdapter = New SqlDataAdapter()
    Private DataTable As New DataGridTableStyle
    Dim adapProgram As SqlDataAdapter = New SqlDataAdapter(), adapProgramDetail As SqlDataAdapter = New SqlDataAdapter()
    Dim dsProgram As DataSet = New DataSet(), dsProgramDetail As DataSet = New DataSet()
    ''' <summary>
    ''' Form-wide recordsets; several methods declare a local rs that hides this one, while
    ''' Check_Value and Fill_Datagrid_Edit use this field.
    ''' </summary>
    Dim rs As ADODB.Recordset = New ADODB.RecordsetClass, rs1 As ADODB.Recordset = New ADODB.RecordsetClass
    ''' <summary>
    ''' Both DataSet and tCust are replaced in Set_DataGrid; tCust is the editable "Paket" table
    ''' behind DataGridPaket, and Fill_Datagrid_Edit adds rows to it directly.
    ''' </summary>
    Public DataSet As DataSet = New DataSet()
    Public tCust As DataTable = New DataTable()
    ''' <summary>
    ''' 0 means the item text in the current row did not match an active MASTERBARANG name, which
    ''' makes CurrentCellChanged open the search dialog; it is recomputed only when the current cell
    ''' is in column 1 and otherwise keeps its last value.
    ''' </summary>
    Dim StatusBuka As Integer = 0
    ''' <summary>
    ''' conn is copied from the main form before InitializeComponent, so it is set by the time Load
    ''' queries through it.
    ''' </summary>
    Public Sub New(ByVal frmMain As FormMain)
        formMain = frmMain
        conn = formMain.conn
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Set_DataGrid has to run first because it creates the table and the style that the later
    ''' steps and every grid handler depend on; any failure here shows the error and closes the
    ''' form.
    ''' </summary>
    Private Sub FormPaket_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Set_DataGrid()
            Add_Combo()
            Buat_Panel()
            ' Sets the view panel's status filter to active bundles by default.
            CBActive.Text = "YES"
        Catch ex As Exception
            WarningMsgBox(ex.ToString)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the create panel and F2 opens the view panel; True marks the key as handled, and
    ''' for any other key retValue stays False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim retValue As Boolean
        Select Case keyData
            Case Keys.F1
                retValue = True
                Buat_Panel()
            Case Keys.F2
                retValue = True
                Lihat_Panel()
        End Select
        Return retValue
    End Function

    ''' <summary>
    ''' Shows the create panel, marks its tab button black on white, and puts focus on the bundle
    ''' name.
    ''' </summary>
    Sub Buat_Panel()
        PanelBuat.Visible = True
        PanelLihat.Visible = False

        ButtonBuat.BackColor = Color.Black
        ButtonBuat.ForeColor = Color.White
        ButtonLihat.BackColor = Color.White
        ButtonLihat.ForeColor = Color.Silver

        ComboPaket.Select()
    End Sub

    ''' <summary>
    ''' Re-runs the list query before the panel is shown, so bundles saved since the last visit
    ''' appear.
    ''' </summary>
    Sub Lihat_Panel()
        Cari_PO()
        PanelBuat.Visible = False
        PanelLihat.Visible = True
        ButtonBuat.BackColor = Color.White
        ButtonBuat.ForeColor = Color.Silver
        ButtonLihat.BackColor = Color.Black
        ButtonLihat.ForeColor = Color.White
        DataGridPaketLihat.Select()
    End Sub

    ''' <summary>
    ''' Lists only active items whose STATUSPAKET is 1 as choices for the bundle master; typed text
    ''' is matched against the same set in ComboPaket_TextChanged.
    ''' </summary>
    Sub Add_Combo()
        query = "SELECT NAMA FROM MASTERBARANG WHERE STATUSPAKET = 1 AND STATUSAKTIF = 1"
        SQLCommand(conn, rs, query)
        ComboPaket.Items.Clear()
        Do Until rs.EOF
            ComboPaket.Items.Add(rs.Fields("Nama").Value)
            ' Advancing the recordset is what ends the loop at EOF.
            rs.Move(1)
        Loop
    End Sub

    Private Sub ButtonBuat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBuat.Click
        Buat_Panel()
    End Sub

    ''' <summary>
    ''' Builds the six-column editing table. Barang, Jumlah, Unit and Change are untyped and so hold
    ''' strings, while Visible and Main are Boolean. Other methods address columns by index (1
    ''' Jumlah, 3 Visible, 4 Main), so the order of the Add calls must stay as it is.
    ''' </summary>
    Sub Set_DataGrid()
        DataSet = New DataSet("Paket")
        tCust = New DataTable("Paket")

        'data table
        Dim barangCol As New DataColumn("Barang")
        tCust.Columns.Add(barangCol)
        Dim jumlahCol As New DataColumn("Jumlah")
        tCust.Columns.Add(jumlahCol)
        Dim unitCol As New DataColumn("Unit")
        tCust.Columns.Add(unitCol)
        Dim visibleCol As New DataColumn("Visible", Type.GetType("System.Boolean"))
        tCust.Columns.Add(visibleCol)
        Dim mainCol As New DataColumn("Main", Type.GetType("System.Boolean"))
        tCust.Columns.Add(mainCol)
        Dim changeCol As New DataColumn("Change")
        tCust.Columns.Add(changeCol)

        DataSet.Tables.Add(tCust)
        ' The table style below is matched to this table through MappingName "Paket", which must
        ' equal the DataTable name.
        DataGridPaket.SetDataBinding(DataSet, "Paket")

        'setting datagrid
        Dim namestyle As New DataGridTableStyle
        namestyle.MappingName = "Paket"
        Set_Color_Grid(namestyle)
        namestyle.PreferredRowHeight = 28
        Dim rsMaster As New Recordset

        ' The item column offers every active item name; the DropDown style still allows free
        ' typing, and typed text is checked against MASTERBARANG in CurrentCellChanged.
        Dim tit As New DataGridComboBoxColumn(conn, 3)
        Set_TextCol(tit, "Barang", "ITEM(s)", 320, 1)
        namestyle.GridColumnStyles.Add(tit)
        tit.ColumnComboBox.Items.Clear()
        query = "SELECT NAMA FROM MASTERBARANG WHERE STATUSAKTIF = 1"
        SQLCommand(conn, rsMaster, query)
        Do Until rsMaster.EOF
            tit.ColumnComboBox.Items.Add(rsMaster.Fields("Nama").Value)
            rsMaster.Move(1)
        Loop
        tit.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDown

        Dim unitTextCol As New DataGridTextBoxColumn
        ' Passing 0 makes empty quantities display as 0 and right-aligns them.
        Set_TextCol(unitTextCol, "Jumlah", "QTY", 50, 0)
        namestyle.GridColumnStyles.Add(unitTextCol)

        Dim prodTextCol As New DataGridTextBoxColumn
        Set_TextCol(prodTextCol, "Unit", "UNIT", 60, 1)
        ' Read-only because CurrentCellChanged fills it from MASTERBARANG.SATUAN once an item name
        ' is known.
        prodTextCol.ReadOnly = True
        namestyle.GridColumnStyles.Add(prodTextCol)

        Dim visibleCheckBoxCol As New DataGridBoolColumn()
        visibleCheckBoxCol.MappingName = "Visible"
        visibleCheckBoxCol.HeaderText = "VISIBLE"
        visibleCheckBoxCol.Width = 50
        ' Two-state checkboxes; CurrentCellChanged also turns DBNull in this column into False.
        visibleCheckBoxCol.AllowNull = False
        visibleCheckBoxCol.Alignment = HorizontalAlignment.Center
        namestyle.GridColumnStyles.Add(visibleCheckBoxCol)

        Dim mainCheckBoxCol As New DataGridBoolColumn()
        mainCheckBoxCol.MappingName = "Main"
        mainCheckBoxCol.HeaderText = "MAIN"
        mainCheckBoxCol.Width = 50
        mainCheckBoxCol.AllowNull = False
        mainCheckBoxCol.Alignment = HorizontalAlignment.Center
        namestyle.GridColumnStyles.Add(mainCheckBoxCol)

        ' The value picked here is saved as the detail's STATUSCHANGE text; the DropDownList style
        ' limits it to the three entries added below.
        Dim remark As New DataGridComboBoxColumn(conn, -1)
        Set_TextCol(remark, "Change", "CHANGE", 150, 1)
        namestyle.GridColumnStyles.Add(remark)
        remark.ColumnComboBox.Items.Clear()
        remark.ColumnComboBox.Items.Add("")
        remark.ColumnComboBox.Items.Add("SAME GROUP")
        remark.ColumnComboBox.Items.Add("SAME DEPARTMENT")
        remark.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDownList

        ' With sorting off, the view order stays the entry order, and that is the order
        ' Insert_Value writes detail rows in.
        namestyle.AllowSorting = False
        DataGridPaket.TableStyles.Add(namestyle)
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a '...' SQL literal; for example, Kid's Meal
    ''' becomes Kid''s Meal.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' nulltext works as a flag. With 0, NullText becomes the string "0" through implicit
    ''' conversion and the text is right-aligned for numbers. Any other value gives a blank NullText
    ''' and left alignment.
    ''' </summary>
    Sub Set_TextCol(ByRef dgtc As DataGridTextBoxColumn, ByVal mappingname As String, ByVal headertext As String, ByVal width As Integer, ByVal nulltext As Integer)
        dgtc.MappingName = mappingname
        dgtc.HeaderText = headertext
        dgtc.Width = width
        If nulltext = 0 Then
            dgtc.NullText = nulltext
            dgtc.Alignment = HorizontalAlignment.Right
        Else
            dgtc.NullText = ""
            dgtc.Alignment = HorizontalAlignment.Left
        End If
    End Sub

    ''' <summary>
    ''' Runs on every move of the grid cursor. It fills missing checkbox values, forces the quantity
    ''' of a main row to 1, skips the read-only unit column, fills the unit, and opens the item
    ''' search when the typed name is not an exact active item.
    ''' </summary>
    Private Sub DataGridPaket_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPaket.CurrentCellChanged
        Try
            Dim rs As Recordset = New Recordset

            'define the currencymanager
            Dim cm As CurrencyManager
            ' The currency manager for the bound table supplies both the DataView and the current
            ' row position.
            cm = CType(Me.BindingContext(DataGridPaket.DataSource, DataGridPaket.DataMember), CurrencyManager)
            Dim dv As DataView = cm.List()
            Dim row As DataRow = dv.Item(cm.Position).Row

            If cm.Position = -1 Then
                Exit Sub
            End If

            ' Replacing DBNull with False means the CBool calls in Check_Value and Insert_Value
            ' later read "False" rather than an empty string.
            If IsDBNull(dv.Item(cm.Position).Row(3)) Then
                dv.Item(cm.Position).Row(3) = False
            End If

            If IsDBNull(dv.Item(cm.Position).Row(4)) Then
                dv.Item(cm.Position).Row(4) = False
            ElseIf dv.Item(cm.Position).Row(4) = True Then
                dv.Item(cm.Position).Row("Jumlah") = 1
            End If

            ' Column 2 is the read-only Unit, so the cursor jumps straight on to the Visible
            ' checkbox.
            If DataGridPaket.CurrentCell.ColumnNumber = 2 Then
                DataGridPaket.CurrentCell = New DataGridCell(DataGridPaket.CurrentCell.RowNumber, 3)
            End If

            ' Column 1 is QTY, so reaching it means the item name in column 0 has just been
            ' entered; its unit is then looked up by exact name.
            If DataGridPaket.CurrentCell.ColumnNumber = 1 Then
                If IP(dv.Item(cm.Position).Row("BARANG")) <> "" Then
                    query = "SELECT SATUAN FROM MASTERBARANG WHERE NAMA = '" & SqlText(IP(dv.Item(cm.Position).Row("BARANG"))) & "'"
                    SQLCommand(conn, rs, query)
                    If Not rs.EOF Then dv.Item(cm.Position).Row("UNIT") = rs.Fields("SATUAN").Value
                End If
            End If

            ' An exact, active name match decides whether the search dialog is needed; for
            ' example, a partial entry such as "chick" finds no row, sets StatusBuka to 0, and the
            ' dialog opens with that text prefilled.
            If DataGridPaket.CurrentCell.ColumnNumber = 1 Then
                query = "SELECT NAMA FROM MASTERBARANG WHERE STATUSAKTIF = 1 AND NAMA = '" & dv.Item(cm.Position).Row("Barang").ToString.Replace("'", "''") & "'"
                SQLCommand(conn, rs, query)
                If rs.EOF Then
                    StatusBuka = 0
                Else
                    StatusBuka = 1
                End If
            End If
            If StatusBuka = 0 Then
                ' The dialog is modal. StatusBuka is set to 1 whatever the outcome, so it does not
                ' reopen on the next move, and only a non-empty returnBarang overwrites the cell.
                Using FormBarang As FormCariBarang = New FormCariBarang(formMain, IP(row.Item("Barang").ToString), 1)
                    FormBarang.LabelJudul.Text = "Bundle Item"
                    FormBarang.TextBarang.Text = IP(dv.Item(cm.Position).Row("Barang").ToString)
                    FormBarang.ShowDialog()
                    StatusBuka = 1
                    If FormBarang.returnBarang <> "" Then
                        row.Item("Barang") = FormBarang.returnBarang
                        query = "SELECT MASTERBARANG_ID, NAMA, NAMALAIN, grup, SUBGRUP, BARCODE, " & _
                        "SATUAN, STATUSPAKET, STATUSINVENTORY, STATUSOPENITEM, STATUSRESEP FROM MASTERBARANG WHERE STATUSAKTIF = 1"
                        SQLCommand(conn, rs1, query)
                    End If
                End Using
            End If

            ' Repeats the unit lookup so that an item picked in the dialog also gets its SATUAN.
            If DataGridPaket.CurrentCell.ColumnNumber = 1 Then
                If IP(dv.Item(cm.Position).Row("BARANG")) <> "" Then
                    query = "SELECT SATUAN FROM MASTERBARANG WHERE NAMA = '" & SqlText(IP(dv.Item(cm.Position).Row("BARANG"))) & "'"
                    SQLCommand(conn, rs, query)
                    If Not rs.EOF Then dv.Item(cm.Position).Row("UNIT") = rs.Fields("SATUAN").Value
                End If
            End If
            ' Re-checks every quantity after each cell move.
            Hitung_Total()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridPaket_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPaket.MouseWheel
        DataGridPaket.Select()
    End Sub

    Private Sub TextNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then DataGridPaket.Select()
    End Sub

    ''' <summary>
    ''' Empties the bundle name and removes every grid row through the currency manager, working
    ''' from the last index down so the remaining indices stay valid while rows are removed.
    ''' </summary>
    Sub Clear_Data()
        ComboPaket.Text = ""
        Dim cm As CurrencyManager
        cm = CType(Me.BindingContext(DataGridPaket.DataSource, DataGridPaket.DataMember), CurrencyManager)
        Dim dv As DataView = cm.List()
        For i As Integer = cm.Count - 1 To 0 Step -1
            cm.RemoveAt(i)
        Next i
    End Sub

    Private Sub ButtonHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHapus.Click
        Clear_Data()
    End Sub

    ''' <summary>
    ''' Validates the create panel before a save or an update and stops at the first problem,
    ''' focusing the offending control. It checks that the name is filled in and exists in
    ''' MASTERBARANG, and that no other PAKET uses the same master item. It then checks for at most
    ''' one main row, a zero master price when a main row exists, and a numeric quantity in every
    ''' row.
    ''' </summary>
    Function Check_Value() As Boolean
        If ComboPaket.Text = "" Then
            WarningMsgBox("Please input a name")
            ComboPaket.Select()
            Return False
        Else
            query = "SELECT MASTERBARANG_ID FROM MASTERBARANG WHERE NAMA = '" & SqlText(IP(ComboPaket.Text)) & "'"
            SQLCommand(conn, rs, query)

            If rs.EOF Then
                ShowMsgBox("item not found")
                ComboPaket.Select()
                Return False
            End If

            query = "SELECT * FROM PAKET WHERE MASTERBARANG_ID = '" & SqlText(rs.Fields("masterbarang_id").Value) & "' "

            ' In edit mode the bundle's own PAKET_ID is excluded, so saving it unchanged does not
            ' count itself as a duplicate.
            If LabelEditProgram.Visible = True Then
                query = query & "AND PAKET_ID <> '" & SqlText(TextNomorPO.Text) & "' "
            End If

            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                WarningMsgBox("Menu bundle exists")
                ComboPaket.Select()
                Return False
            End If

            Dim rs1 As Recordset = New Recordset
            Dim cm As CurrencyManager
            cm = CType(Me.BindingContext(DataGridPaket.DataSource, DataGridPaket.DataMember), CurrencyManager)
            Dim dv As DataView = cm.List()
            ' Stays -1 until the first main row is found and becomes 1 after it; for example, if
            ' rows 0 and 2 are both ticked MAIN, validation stops at row 2.
            Dim domain As Integer = -1
            For idx As Integer = 0 To cm.Count - 1
                ' Index 1 is Jumlah and index 4 is Main in the table built by Set_DataGrid.
                Dim qty As String = dv.Item(idx).Row(1).ToString
                Dim main As String = IP(dv.Item(idx).Row(4).ToString)
                Dim mainp As Integer = 0
                If CBool(main) = True Then
                    mainp = 1
                    If domain = -1 Then
                        domain = 1
                    ElseIf domain = 1 Then
                        WarningMsgBox("There can only be ONE main item")
                        DataGridPaket.Select(idx)
                        DataGridPaket.ScrollToRow(idx)
                        Return False
                    End If
                    ' A bundle with a main item must have a master selling price of 0; the user
                    ' can either zero it now or go back.
                    query = "SELECT HARGAJUAL FROM MASTERBARANG WHERE NAMA = '" & SqlText(IP(ComboPaket.Text)) & "' AND HARGAJUAL <> 0 "
                    SQLCommand(conn, rs, query)
                    If Not rs.EOF Then
                        If AskMsgBox("Master Bundle can not have value. Do you want to set the price of " & IP(ComboPaket.Text) & " to 0 ?") = True Then
                            query = "update masterbarang set HARGAJUAL = 0 where nama = '" & SqlText(IP(ComboPaket.Text)) & "' "
                            ' This update is executed before the callers call BeginTrans, so it is
                            ' not part of their transaction.
                            conn.Execute(query)
                        Else
                            ComboPaket.Select()
                            Return False
                        End If
                    End If
                End If
                ' A quantity must be present and must pass IsNumeric after IA, or the row is
                ' selected and scrolled into view.
                If qty = "" Then
                    WarningMsgBox("Qty can not empty")
                    DataGridPaket.Select(idx)
                    DataGridPaket.ScrollToRow(idx)
                    Return False
                ElseIf Not IsNumeric(IA(qty)) Then
                    WarningMsgBox("Qty is not a valid format")
                    DataGridPaket.Select(idx)
                    DataGridPaket.ScrollToRow(idx)
                    Return False
                End If

            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Takes a fresh id just before the transaction, writes the bundle, then clears the grid and
    ''' shows the next id.
    ''' </summary>
    Private Sub ButtonMasuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMasuk.Click
        If Check_Value() = True Then
            Dim inTrans As Boolean = False
            Try
                TextNomorPO.Text = Generate_ID(conn, "Paket")
                ' inTrans is set only after BeginTrans returns, so a failure in Generate_ID or
                ' BeginTrans does not lead to RollbackTrans with no transaction open.
                conn.BeginTrans() : inTrans = True
                Insert_Value()
                conn.CommitTrans() : inTrans = False
                Clear_Data()
                TextNomorPO.Text = Generate_ID(conn, "Paket")
                ShowMsgBox("Menu Bundle successfully input")
            Catch ex As Exception
                ' Rolling back removes the header and any detail rows already inserted for this
                ' id.
                If inTrans Then conn.RollbackTrans()
                WarningMsgBox("Error while input Menu Bundle. " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the PAKET header and then one PAKETDETAIL row per grid row in grid order. Callers run
    ''' Check_Value first. Reading Fields on an empty result raises an error, which the callers turn
    ''' into a rollback.
    ''' </summary>
    Sub Insert_Value()
        Dim rs, rs1 As Recordset
        rs = New Recordset
        rs1 = New Recordset
        query = "SELECT MASTERBARANG_ID FROM MASTERBARANG WHERE NAMA = '" & SqlText(IP(ComboPaket.Text)) & "'"
        SQLCommand(conn, rs, query)
        Dim paketid As String = rs.Fields("MasterBarang_ID").Value

        ' The INSERT has no column list, so the values must follow PAKET's column order: bundle id
        ' first, then master item id.
        query = "INSERT INTO PAKET VALUES ('" & SqlText(TextNomorPO.Text) & "','" & SqlText(paketid) & "')"
        conn.Execute(query)

        Dim cm As CurrencyManager
        cm = CType(Me.BindingContext(DataGridPaket.DataSource, DataGridPaket.DataMember), CurrencyManager)
        Dim dv As DataView = cm.List()

        For i As Integer = 0 To cm.Count - 1
            Dim dr As DataRow = dv(i).Row
            Dim item As String = IP(dr("Barang").ToString)
            Dim remark As String
            Dim qty As Double = IA(dr("Jumlah").ToString)
            Dim brgid As String
            Dim main, unit, visible As String
            visible = IP(dr("Visible").ToString)
            main = IP(dr("Main").ToString)
            remark = IP(dr("Change").ToString)
            ' Visible and Main are stored as 0 or 1.
            Dim v, m As Integer
            v = 0
            m = 0
            If CBool(visible) = True Then v = 1

            If CBool(main) = True Then m = 1

            unit = IP(dr("Unit").ToString)
            query = "SELECT MASTERBARANG_ID FROM MASTERBARANG WHERE NAMA = '" & SqlText(IP(item)) & "'"
            SQLCommand(conn, rs, query)
            brgid = rs.Fields("MasterBarang_ID").Value

            ' The values follow PAKETDETAIL's column order: detail id, item id, quantity, visible,
            ' change, main, unit and bundle id. The quantity uses the invariant culture, so one
            ' and a half is written 1.5 on every locale.
            query = "INSERT INTO PAKETDETAIL VALUES (" & Generate_DetailID(conn, "PAKETDETAIL") & ", '" & SqlText(brgid) & "'," & qty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & _
            IA(v) & ", '" & SqlText(remark) & "', " & IA(m) & ",'" & SqlText(unit) & "', '" & SqlText(TextNomorPO.Text) & "')"
            conn.Execute(query)
        Next
    End Sub

    ''' <summary>
    ''' Only checks that each non-blank Jumlah passes IsNumeric after IA; a blank quantity passes
    ''' here and is rejected later in Check_Value.
    ''' </summary>
    Private Function Hitung_Total() As Boolean
        Try
            'define the currencymanager
            Dim cm As CurrencyManager
            cm = CType(Me.BindingContext(DataGridPaket.DataSource, DataGridPaket.DataMember), CurrencyManager)
            Dim dv As DataView = cm.List()
            Dim idx As Integer = 0
            While idx < cm.Count
                Dim dr As DataRow = dv.Item(idx).Row
                If Not IsNumeric(IA(dr("Jumlah").ToString)) And dr("Jumlah").ToString <> "" Then
                    WarningMsgBox("Jumlah harus dalam angka")
                    DataGridPaket.Select(idx)
                    DataGridPaket.ScrollToRow(idx)
                    Return False
                End If
                idx += 1
            End While
            Hitung_Total = True
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Autocompletes the bundle name from active items with STATUSPAKET = 1. It tries the typed
    ''' text as a whole LIKE pattern first and then as a prefix. The typed part stays unselected and
    ''' the completed tail is selected, so further typing replaces it.
    ''' </summary>
    Private Sub ComboPaket_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPaket.TextChanged
        Dim rs As Recordset = New Recordset
        Dim strText As String
        If keychange = False Then
            keychange = True
            Exit Sub
        End If
        If ComboPaket.Text = "" Then Exit Sub
        strText = ComboPaket.Text
        query = "SELECT TOP 1 NAMA FROM MASTERBARANG WHERE NAMA Like '" & SqlText(IP(strText)) & "' AND " & _
            "STATUSPAKET = 1 AND STATUSAKTIF = 1 ORDER BY NAMA "
        SQLCommand(conn, rs, query)
        If rs.EOF Then
            ' For example, with a bundle named Combo A, typing "Co" finds nothing on the first
            ' query, and 'Co%' finds Combo A; the text becomes Combo A with everything after the
            ' first two characters selected.
            query = "SELECT TOP 1 NAMA FROM MASTERBARANG WHERE NAMA Like '" & SqlText(IP(strText)) & "%' AND " & _
                "STATUSPAKET = 1 AND STATUSAKTIF = 1 ORDER BY NAMA "
            SQLCommand(conn, rs, query)
        End If
        If Not rs.EOF Then
            ComboPaket.Text = rs.Fields("NAMA").Value
            ComboPaket.SelectionStart = Len(strText)
            ComboPaket.SelectionLength = Len(ComboPaket.Text)
        End If
    End Sub
    Private Sub ButtonLihat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLihat.Click
        Lihat_Panel()
    End Sub
    Private Sub TextCari_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCari.TextChanged
        Cari_PO()
    End Sub
    Private Sub CBActive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBActive.SelectedIndexChanged
        Cari_PO()
    End Sub
    ''' <summary>
    ''' Rebuilds the saved-bundle list from the search text and the status filter; TextPOID is
    ''' cleared because the earlier selection may no longer be listed.
    ''' </summary>
    Sub Cari_PO()
        TextPOID.Text = ""
        dsProgram.Clear()
        dsProgramDetail.Clear()

        query = "SELECT PAKET_ID 'ID', P.MASTERBARANG_ID, NAMA 'NAME' FROM PAKET P, MASTERBARANG M " & _
                "WHERE P.MASTERBARANG_ID = M.MASTERBARANG_ID "

        If TextCari.Text <> "" Then
            query &= "AND NAMA LIKE '%" & SqlText(IP(TextCari.Text)) & "%' "
        End If
        ' "YES" shows active master items, any other non-empty choice shows inactive ones, and an
        ' empty choice shows both.
        If CBActive.Text <> "" Then
            If CBActive.Text = "YES" Then
                query &= "AND StatusAktif = 1 "
            Else
                query &= "AND StatusAktif = 0 "
            End If
        End If

        query &= "ORDER BY NAMA"

        Enable_Grid(query)
    End Sub
    ''' <summary>
    ''' Fills the list through a SqlDataAdapter on myConn rather than the ADODB conn.
    ''' </summary>
    Sub Enable_Grid(ByVal query As String)
        dsProgram.Clear()
        DataGridPaketLihat.TableStyles.Clear()
        adapProgram = New SqlDataAdapter(query, myConn)
        adapProgram.Fill(dsProgram, "Table_PO")
        DataGridPaketLihat.DataSource = dsProgram
        DataGridPaketLihat.DataMember = "Table_PO"
        Dim cmTableStyle As New DataGridTableStyle
        cmTableStyle.MappingName = "Table_PO"
        ' The style is added to the grid before the widths are set because adding it to a grid
        ' bound to a table of the same name is what creates its column styles.
        DataGridPaketLihat.TableStyles.Add(cmTableStyle)
        Set_Color_Grid(cmTableStyle)
        ' Zero width hides the ID and MASTERBARANG_ID columns, leaving only the name visible.
        cmTableStyle.GridColumnStyles(0).Width = 0
        cmTableStyle.GridColumnStyles(1).Width = 0
        cmTableStyle.GridColumnStyles(2).Width = 400
    End Sub
    ''' <summary>
    ''' Copies the ID of the current row into TextPOID, which Edit, Repeat and Delete all work from,
    ''' and then shows that bundle's components.
    ''' </summary>
    Private Sub DataGridPaketLihat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPaketLihat.Click
        Dim cm As CurrencyManager
        cm = CType(Me.BindingContext(DataGridPaketLihat.DataSource, DataGridPaketLihat.DataMember), CurrencyManager)
        Dim dv As DataView = cm.List()
        Dim dr As DataRow = dv.Item(cm.Position).Row
        TextPOID.Text = dr(0).ToString

        Fill_LihatGrid()
    End Sub
    ''' <summary>
    ''' Moves the current cell to the clicked cell and reuses the click handler, so the details
    ''' shown are those of the row under the pointer.
    ''' </summary>
    Private Sub DataGridPaketLihat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPaketLihat.MouseUp
        Dim hti As DataGrid.HitTestInfo
        Dim pt As New Point(e.X, e.Y)
        hti = DataGridPaketLihat.HitTest(pt)

        If hti.Type = DataGrid.HitTestType.Cell Then
            DataGridPaketLihat.CurrentCell = New DataGridCell(hti.Row, hti.Column)
            DataGridPaketLihat.Select(hti.Row)

            DataGridPaketLihat_Click(sender, e)
        End If
    End Sub
    Private Sub DataGridPaketLihat_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPaketLihat.MouseWheel
        DataGridPaketLihat.Select()
    End Sub
    ''' <summary>
    ''' Shows the components read-only: the flags appear as YES or NO and a null CHANGE as blank.
    ''' The main item comes first, followed by the rest in detail-id order, the same order
    ''' Fill_Datagrid_Edit uses.
    ''' </summary>
    Sub Fill_LihatGrid()
        query = "SELECT P.MASTERBARANG_ID, NAMA 'ITEM(s)', JUMLAH 'QTY', UNIT, " & _
            "case when STATUSVISIBLE = 1 then 'YES' ELSE 'NO' end 'VISIBLE', case when STATUSMAIN = 1 then 'YES' ELSE " & _
            "'NO' end 'MAIN', COALESCE(STATUSCHANGE,'') 'CHANGE' FROM PAKETDETAIL P LEFT JOIN MASTERBARANG M ON P.MASTERBARANG_ID = M.MASTERBARANG_ID " & _
            "WHERE PAKET_ID = '" & SqlText(TextPOID.Text) & "' ORDER BY STATUSMAIN DESC, PAKETDETAIL_ID ASC "

        dsProgramDetail.Clear()
        DataGridPaketDetail.TableStyles.Clear()
        adapProgramDetail = New SqlDataAdapter(query, myConn)
        adapProgramDetail.Fill(dsProgramDetail, "Table_PO_Detail")
        DataGridPaketDetail.DataSource = dsProgramDetail
        DataGridPaketDetail.DataMember = "Table_PO_Detail"
        Dim cmTableStyle As New DataGridTableStyle
        cmTableStyle.MappingName = "Table_PO_Detail"
        DataGridPaketDetail.TableStyles.Add(cmTableStyle)
        Set_Color_Grid(cmTableStyle)
        cmTableStyle.GridColumnStyles(0).Width = 0
        cmTableStyle.GridColumnStyles(1).Width = 320
        cmTableStyle.GridColumnStyles(2).Width = 50
        cmTableStyle.GridColumnStyles(2).Alignment = HorizontalAlignment.Right
        cmTableStyle.GridColumnStyles(3).Width = 60
        cmTableStyle.GridColumnStyles(4).Width = 50
        cmTableStyle.GridColumnStyles(4).Alignment = HorizontalAlignment.Center
        cmTableStyle.GridColumnStyles(5).Width = 50
        cmTableStyle.GridColumnStyles(5).Alignment = HorizontalAlignment.Center
        cmTableStyle.GridColumnStyles(6).Width = 150
    End Sub
    ''' <summary>
    ''' Confirms that the bundle still exists and then opens it in the create panel in edit mode.
    ''' Save and Clear are hidden and Update and Cancel are shown. TextNomorPO takes the id, so
    ''' Check_Value and the update both target this bundle.
    ''' </summary>
    Private Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click
        Dim rsProgramDisc As Recordset = New Recordset

        If TextPOID.Text = "" Then
            ShowMsgBox("Please select data")
        Else
            query = "SELECT PAKET.* FROM PAKET WHERE PAKET_ID = '" & SqlText(TextPOID.Text) & "' "
            SQLCommand(conn, rsProgramDisc, query)
            If rsProgramDisc.EOF Then
                WarningMsgBox("Data " & TextPOID.Text & " can not be found")
            Else
                ButtonBuat_Click(sender, e)
                ButtonUbahProgram.Visible = True
                ButtonBatal.Visible = True
                LabelEditProgram.Visible = True
                ButtonMasuk.Visible = False
                ButtonHapus.Visible = False
                TextNomorPO.Text = TextPOID.Text
                ' Clearing first means the grid holds only this bundle's rows.
                Clear_Data()
                Fill_Datagrid_Edit(TextPOID.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies an existing bundle into the create panel without edit mode, so a save stores it under
    ''' a new id; its rows are appended to whatever the grid already holds.
    ''' </summary>
    Private Sub ButtonRepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRepeat.Click
        Dim rsProgramDisc As Recordset = New Recordset
        If TextPOID.Text = "" Then
            ShowMsgBox("Please select the data")
        Else
            query = "SELECT PAKET.* FROM PAKET WHERE PAKET_ID = '" & SqlText(TextPOID.Text) & "' "
            SQLCommand(conn, rsProgramDisc, query)
            If rsProgramDisc.EOF Then
                WarningMsgBox("Data " & TextPOID.Text & " tidak dapat ditemukan")
            Else
                ButtonBuat_Click(sender, e)
                Fill_Datagrid_Edit(TextPOID.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Puts the bundle name into ComboPaket, which raises its TextChanged, and adds one tCust row
    ''' per detail. The flags are assigned as "TRUE" or "FALSE" strings, which the Boolean columns
    ''' convert.
    ''' </summary>
    Sub Fill_Datagrid_Edit(ByVal poid As String)
        Dim rsProgDisc As Recordset = New Recordset

        query = "SELECT P.*, NAMA FROM PAKET P LEFT JOIN MASTERBARANG M ON P.MASTERBARANG_ID = M.MASTERBARANG_ID " & _
                "WHERE PAKET_ID = '" & SqlText(TextPOID.Text) & "'"
        SQLCommand(conn, rs, query)
        ComboPaket.Text = IP(rs.Fields("Nama").Value)

        query = "SELECT P.*, NAMA FROM PAKETDETAIL P LEFT JOIN MASTERBARANG M ON P.MASTERBARANG_ID = M.MASTERBARANG_ID " & _
        "WHERE PAKET_ID = '" & SqlText(TextPOID.Text) & "' ORDER BY STATUSMAIN DESC, PAKETDETAIL_ID ASC "

        SQLCommand(conn, rsProgDisc, query)
        Dim t_row As DataRow
        While Not rsProgDisc.EOF
            t_row = tCust.NewRow
            t_row("BARANG") = IP(rsProgDisc.Fields("NAMA").Value)
            t_row("JUMLAH") = IA(rsProgDisc.Fields("JUMLAH").Value)
            t_row("UNIT") = IP(rsProgDisc.Fields("UNIT").Value)
            If IA(rsProgDisc.Fields("STATUSVISIBLE").Value) = 0 Then
                t_row("VISIBLE") = "FALSE"
            Else
                t_row("VISIBLE") = "TRUE"
            End If
            If IA(rsProgDisc.Fields("STATUSMAIN").Value) = 0 Then
                t_row("MAIN") = "FALSE"
            Else
                t_row("MAIN") = "TRUE"
            End If
            t_row("CHANGE") = IP(rsProgDisc.Fields("STATUSCHANGE").Value)
            'insert into Table
            tCust.Rows.Add(t_row)
            rsProgDisc.Move(1)
        End While
    End Sub
    ''' <summary>
    ''' After confirmation, deletes the header and then the detail rows of the selected id, each
    ''' through conn.Execute, and reloads the list.
    ''' </summary>
    Private Sub ButtonDeleteEstimasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteEstimasi.Click
        If IP(TextPOID.Text) = "" Then
            ShowMsgBox("Please select the data .")
        Else
            If AskMsgBox("Erase?") Then
                Try
                    query = "DELETE FROM PAKET WHERE PAKET_ID = '" & SqlText(IP(TextPOID.Text)) & "' "
                    conn.Execute(query)
                    query = "DELETE FROM PAKETDETAIL WHERE PAKET_ID = '" & SqlText(IP(TextPOID.Text)) & "' "
                    conn.Execute(query)

                    ShowMsgBox("Erased.")
                    Cari_PO()
                Catch ex As Exception
                    ShowMsgBox("Error while erasing Program Discount.")
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Updates by deleting the bundle's header and detail rows and re-inserting them under the same
    ''' PAKET_ID, all in one transaction, so a failure in Insert_Value rolls back the deletes as
    ''' well and the old bundle stays. Detail ids are generated afresh.
    ''' </summary>
    Private Sub ButtonUbahProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUbahProgram.Click

        If Check_Value() = True Then
            Dim inTrans As Boolean = False
            Try
                conn.BeginTrans() : inTrans = True
                query = "DELETE FROM PAKET WHERE PAKET_ID = '" & SqlText(TextNomorPO.Text) & "' "
                conn.Execute(query)

                query = "DELETE FROM PAKETDETAIL WHERE PAKET_ID = '" & SqlText(TextNomorPO.Text) & "' "
                conn.Execute(query)

                Insert_Value()
                conn.CommitTrans() : inTrans = False

                ' Reuses the cancel handler to leave edit mode and return to the list.
                ButtonBatal_Click(sender, e)
                ShowMsgBox("Data successfully changed")
            Catch ex As Exception
                If inTrans Then conn.RollbackTrans()
                WarningMsgBox("Error while editing. " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Leaves edit mode by emptying the grid and restoring the Save and Clear buttons, then shows
    ''' the view panel.
    ''' </summary>
    Private Sub ButtonBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatal.Click
        Clear_Data()
        LabelEditProgram.Visible = False
        ButtonUbahProgram.Visible = False
        ButtonBatal.Visible = False
        ButtonMasuk.Visible = True
        ButtonHapus.Visible = True
        ButtonLihat_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Enter moves focus to the next tab stop, including nested controls and wrapping past the last
    ''' one.
    ''' </summary>
    Private Sub nametxt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboPaket.KeyDown, ButtonRepeat.KeyDown, DataGridPaket.KeyDown, ButtonHapus.KeyDown, ButtonMasuk.KeyDown, DataGridPaketLihat.KeyDown, ButtonEdit.KeyDown, ButtonDeleteEstimasi.KeyDown
        If e.KeyCode = Keys.Enter Then
            SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub
    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click

    End Sub
    Private Sub Label22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label22.Click

    End Sub
End Class
