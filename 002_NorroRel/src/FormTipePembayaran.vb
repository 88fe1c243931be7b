Imports System.Data.SqlClient

''' <summary>
''' Payment type maintenance form with two panels: an entry panel (PanelBuat) for creating or
''' editing a type and a list panel (PanelLihat) for searching, activating, deactivating and
''' deleting types. Reads and writes through the ADODB connection borrowed from the main form, while
''' the list grid is filled through a SqlDataAdapter on myConn. Edit mode is the state in which
''' LabelEditProgram is visible and IDtipe holds the record being changed.
''' </summary>
Public Class FormTipePembayaran

    ''' <summary>
    ''' Owning main form; its connection is copied into conn in the constructor, before the designer
    ''' controls are created.
    ''' </summary>
    Public formMain As FormMain
    Public conn As ADODB.Connection
    ''' <summary>
    ''' Replaced together with tCust each time Set_DataGrid runs, so references taken before that
    ''' call point to the old objects.
    ''' </summary>
    Public DataSet As DataSet = New DataSet
    Public tCust As DataTable = New DataTable
    Private query As String
    Private keychange As Boolean
    Private ds As DataSet = New DataSet
    Private adap As SqlDataAdapter = New SqlDataAdapter
    Private DataTable As New DataGridTableStyle
    Private adapProgram As SqlDataAdapter = New SqlDataAdapter
    Private adapProgramDetail As SqlDataAdapter = New SqlDataAdapter
    Private dsProgram As DataSet = New DataSet
    Private dsProgramDetail As DataSet = New DataSet
    ''' <summary>
    ''' Shared recordset reused by several handlers through SQLCommand, so each query overwrites the
    ''' previous result held here.
    ''' </summary>
    Private rs As ADODB.Recordset = New ADODB.Recordset
    Private rs1 As ADODB.Recordset = New ADODB.Recordset
    ''' <summary>
    ''' Holds 1 once the form's Load handler has finished; search and radio handlers check it so
    ''' they do not query before the first list load.
    ''' </summary>
    Private StatusBuka As Integer = 0
    ''' <summary>
    ''' ID of the record opened by Fill_Fields; Check_Value excludes it from the duplicate check and
    ''' the update uses it in its WHERE clause.
    ''' </summary>
    Private IDtipe As String
    Private StatusLoad As Integer = 0

    Public Sub New(ByVal frmMain As FormMain)
        formMain = frmMain
        conn = formMain.conn
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Lihat_Panel runs Cari_PO, so the list is filled before StatusLoad is set; any failure shows
    ''' the full exception text and closes the form.
    ''' </summary>
    Private Sub FormTipePembayaran_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Lihat_Panel()
            StatusLoad = 1
        Catch ex As Exception
            WarningMsgBox(ex.ToString)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the entry panel and F2 the list panel from anywhere on the form; returning True
    ''' marks the key as handled, and every other key goes to the base implementation.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim isKeyProcessed As Boolean = False
        Select Case keyData
            Case Keys.F1
                isKeyProcessed = True
                Buat_Panel()
            Case Keys.F2
                isKeyProcessed = True
                Lihat_Panel()
        End Select
        If Not isKeyProcessed Then
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
        Return isKeyProcessed
    End Function

    ''' <summary>
    ''' Switches to the entry panel and marks the create tab button as the active one (black) and
    ''' the list tab as inactive (silver text).
    ''' </summary>
    Public Sub Buat_Panel()
        PanelBuat.Visible = True
        PanelLihat.Visible = False
        ButtonBuat.BackColor = Color.Black
        ButtonBuat.ForeColor = Color.White
        ButtonLihat.BackColor = Color.White
        ButtonLihat.ForeColor = Color.Silver
    End Sub

    ''' <summary>
    ''' Reloads the list before showing it, so switching to this panel always shows current data,
    ''' then puts focus on the list grid.
    ''' </summary>
    Public Sub Lihat_Panel()
        Cari_PO()
        PanelBuat.Visible = False
        PanelLihat.Visible = True
        ButtonBuat.BackColor = Color.White
        ButtonBuat.ForeColor = Color.Silver
        ButtonLihat.BackColor = Color.Black
        ButtonLihat.ForeColor = Color.White
        DataGridTipePembayaranLihat.Select()
    End Sub

    Private Sub ButtonBuat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBuat.Click
        Buat_Panel()
    End Sub

    ''' <summary>
    ''' Builds the four-column in-memory table behind the entry grid and its display style. The
    ''' table style's MappingName must equal the table name "TipePembayaran" or the grid ignores the
    ''' style and shows default columns.
    ''' </summary>
    Public Sub Set_DataGrid()
        Dim Tipe As System.Data.DataColumn
        Dim Catatan As System.Data.DataColumn
        Dim Company As System.Data.DataColumn
        Dim Charge As System.Data.DataColumn

        DataSet = New DataSet("TipePembayaran")
        tCust = New DataTable("TipePembayaran")

        Tipe = New DataColumn("Tipe")
        tCust.Columns.Add(Tipe)

        Charge = New DataColumn("Charge")
        tCust.Columns.Add(Charge)

        Company = New DataColumn("Company")
        tCust.Columns.Add(Company)

        Catatan = New DataColumn("Catatan")
        tCust.Columns.Add(Catatan)

        DataSet.Tables.Add(tCust)

        ' Binding happens before the style is added; the style takes effect because its
        ' MappingName matches the bound member.
        DataGridTipePembayaran.SetDataBinding(DataSet, "TipePembayaran")

        Dim dgts As DataGridTableStyle = New DataGridTableStyle
        dgts.MappingName = "TipePembayaran"
        Set_Color_Grid(dgts)
        dgts.PreferredRowHeight = 28

        Dim cst As DataGridTextBoxColumn

        cst = New DataGridTextBoxColumn
        Set_TextCol(cst, "Tipe", "PAYMENT TYPE", 200, 1)
        dgts.GridColumnStyles.Add(cst)

        cst = New DataGridTextBoxColumn
        ' Passing 0 as the last argument makes Set_TextCol right-align this numeric column.
        Set_TextCol(cst, "Charge", "CHARGE", 100, 0)
        dgts.GridColumnStyles.Add(cst)


        cst = New DataGridTextBoxColumn
        Set_TextCol(cst, "Company", "COMPANY", 200, 1)
        dgts.GridColumnStyles.Add(cst)

        cst = New DataGridTextBoxColumn
        Set_TextCol(cst, "Catatan", "NOTE", 200, 1)
        cst.ReadOnly = False
        dgts.GridColumnStyles.Add(cst)


        dgts.AllowSorting = False
        DataGridTipePembayaran.TableStyles.Add(dgts)

    End Sub

    ''' <summary>
    ''' The last parameter selects the column kind: 0 gives a right-aligned column whose null cells
    ''' display "0" (the Integer is converted to text), any other value gives a left-aligned column
    ''' whose null cells are blank.
    ''' </summary>
    Public Sub Set_TextCol(ByRef dgtc As DataGridTextBoxColumn, ByVal mappingname As String, ByVal headertext As String, ByVal width As Integer, ByVal nulltext As Integer)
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
    ''' Gives the grid focus when the wheel turns over it, so the wheel scrolls this grid.
    ''' </summary>
    Private Sub DataGridTipePembayaran_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridTipePembayaran.MouseWheel
        DataGridTipePembayaran.Select()
    End Sub

    ''' <summary>
    ''' Clearing TextFOC first fires TextFOC_TextChanged, which resets TextTipe to the current
    ''' prefix. Checking makes "FOC" the prefix and shows the suffix panel and the authentication
    ''' box; unchecking restores the value panel and also unchecks CBAuto, which raises that box's
    ''' own handler.
    ''' </summary>
    Private Sub CBFOC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBFOC.CheckedChanged
        TextFOC.Text = ""
        If CBFOC.Checked Then
            TextDepan.Text = "FOC"
            PanelFOC.Visible = True
            PanelValue.Visible = False
            CBAuth.Visible = True
        Else
            PanelFOC.Visible = False
            PanelValue.Visible = True
            TextTipe.Text = ""
            CBAuto.Checked = False
            CBAuth.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds TextTipe as prefix plus suffix. The "FOC" prefix gets a separating space and "V."
    ''' does not, so suffix "STAFF" gives "FOC " followed by the processed suffix, while the same
    ''' suffix with prefix "V." is appended directly after "V.".
    ''' </summary>
    Private Sub TextFOC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextFOC.TextChanged
        If TextFOC.Text = "" Then
            TextTipe.Text = TextDepan.Text
        Else
            TextTipe.Text = TextDepan.Text
            If TextDepan.Text = "FOC" Then
                TextTipe.Text = TextTipe.Text & " "
            End If
            TextTipe.Text = TextTipe.Text & IP(TextFOC.Text)
        End If
    End Sub

    ''' <summary>
    ''' Checking sets the prefix to "V." and shows the charge box and suffix panel; unchecking hides
    ''' both and empties the type. TextCharge is cleared first in both cases.
    ''' </summary>
    Private Sub CBAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBAuto.CheckedChanged
        TextCharge.Text = ""
        If CBAuto.Checked Then
            TextDepan.Text = "V."
            TextCharge.Visible = True
            PanelFOC.Visible = True
        Else
            TextCharge.Visible = False
            PanelFOC.Visible = False
            TextTipe.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter (key code 13) moves focus to the entry grid.
    ''' </summary>
    Private Sub TextNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = 13 Then
            DataGridTipePembayaran.Select()
        End If
    End Sub

    ''' <summary>
    ''' Reformats a whole number with digit grouping while typing, e.g. "1500" becomes "1,500" under
    ''' a comma-grouping culture, then moves the caret to the end. Text containing a decimal point
    ''' is left alone so typing a fraction is not disturbed.
    ''' </summary>
    Private Sub TextCharge_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCharge.TextChanged
        If IsNumeric(TextCharge.Text) And TextCharge.Text <> "" Then
            Dim titik As Double
            ' IndexOf returns -1 when there is no point, so titik below zero means a whole number.
            titik = TextCharge.Text.IndexOf(".")
            If titik < 0 Then
                TextCharge.Text = FormatNumber(TextCharge.Text, 0, , , True)
                TextCharge.SelectionStart = Len(TextCharge.Text)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Unchecking the boxes raises their handlers, which clear related fields themselves; the
    ''' prefix is emptied before the suffix so any rebuild by TextFOC_TextChanged yields an empty
    ''' type.
    ''' </summary>
    Public Sub Clear_Data()
        TextTipe.Text = ""
        TextCharge.Text = ""
        TextCompany.Text = ""
        TextNote.Text = ""

        CBAuto.Checked = False
        CBFOC.Checked = False
        CBAuth.Checked = False
        TextDepan.Text = ""
        TextFOC.Text = ""

    End Sub

    Private Sub ButtonHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHapus.Click
        Clear_Data()
    End Sub

    ''' <summary>
    ''' Validation runs in order and stops at the first failure, highlighting the offending box:
    ''' type present, charge present when CBAuto is checked, charge numeric, type at most 20
    ''' characters, then a database check that no other record already uses the type name.
    ''' </summary>
    Public Function Check_Value() As Boolean
        If TextTipe.Text = "" Then
            WarningMsgBox("Type cannot empty")
            Highlight_Text(TextTipe)
            Return False
        End If

        If CBAuto.Checked And TextCharge.Text = "" Then
            WarningMsgBox("Charge cannot empty")
            Highlight_Text(TextCharge)
            Return False
        End If

        ' Runs even when CBAuto is unchecked, so this check applies to whatever TextCharge holds
        ' in both modes.
        If Not IsNumeric(IA(TextCharge.Text)) Then
            ShowMsgBox("Charge must be number")
            Highlight_Text(TextCharge)
            Return False
        End If

        If TextTipe.Text.Length > 20 Then
            ShowMsgBox("Name too long (Max 20 Characters)")
            Highlight_Text(TextTipe)
            Return False
        End If

        query = "SELECT TIPEPEMBAYARAN FROM TIPEPEMBAYARAN WHERE TIPEPEMBAYARAN = '" & IP(TextTipe.Text) & "' "
        ' In edit mode the record being edited is excluded, so saving an unchanged name does not
        ' count as a duplicate of itself.
        If LabelEditProgram.Visible Then
            query = query & " AND TIPEPEMBAYARAN_ID <> '" & IDtipe & "'"
        End If

        SQLCommand(conn, rs, query)
        If Not (rs.EOF) Then
            WarningMsgBox("Type already exist")
            Highlight_Text(TextTipe)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' After inserting, a fresh ID is generated again only to show the next number in
    ''' TextNomorTipe.
    ''' </summary>
    Private Sub ButtonMasuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMasuk.Click
        If Check_Value() Then
            Insert_Value()
            Clear_Data()
            TextNomorTipe.Text = Generate_ID(conn, "TipePembayaran")
            ShowMsgBox("Data successfully input")
        End If

    End Sub

    ''' <summary>
    ''' The INSERT is positional: ID, type, charge, company, note and status, with status fixed at 1
    ''' so new types start active. Company becomes "Authentication" only when both the FOC and
    ''' authentication boxes are checked, otherwise it is stored empty.
    ''' </summary>
    Public Sub Insert_Value()
        Dim strCompany As String = ""
        If CBFOC.Checked And CBAuth.Checked Then
            strCompany = "Authentication"
        End If
        TextNomorTipe.Text = Generate_ID(conn, "TipePembayaran")

        query = "INSERT INTO TipePembayaran VALUES ('" & TextNomorTipe.Text & "', '" & IP(TextTipe.Text) & "'," & IA(TextCharge.Text) & ",'" & strCompany & "','" & IP(TextNote.Text) & "', 1)"
        conn.Execute(query)
    End Sub

    ''' <summary>
    ''' Walks every row of the entry grid in its current view order and requires each non-empty
    ''' "Jumlah" cell to be numeric. On the first bad row it warns, selects and scrolls to that row
    ''' and returns False. An exception leaves the function without a Return, so it yields the
    ''' Boolean default, False.
    ''' </summary>
    Private Function Hitung_Total() As Boolean
        Try
            Dim xmon As CurrencyManager = Me.BindingContext.Item(DataGridTipePembayaran.DataSource, DataGridTipePembayaran.DataMember)
            Dim myDataView As DataView = xmon.List()
            Dim row As DataRow
            Dim i As Integer = 0
            Dim tot As Double = 0

            Do While i < xmon.Count
                row = myDataView.Item(i).Row

                If Not IsNumeric(IA(row("Jumlah").ToString)) And row("Jumlah").ToString <> "" Then
                    WarningMsgBox("Jumlah harus dalam angka")
                    DataGridTipePembayaran.Select(i)
                    DataGridTipePembayaran.ScrollToRow(i)
                    Return False
                End If

                i += 1
            Loop

            Return True
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Backspace, Delete or Space on the grid or the two entry buttons clears keychange.
    ''' </summary>
    Private Sub nametxt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridTipePembayaran.KeyDown, ButtonMasuk.KeyDown, ButtonHapus.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keychange = False
        End If
    End Sub

    ''' <summary>
    ''' Live search: each keystroke in the search box reruns the list query once the form has
    ''' loaded.
    ''' </summary>
    Private Sub TextTipeLihat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTipeLihat.TextChanged
        If StatusLoad = 1 Then
            Cari_PO()
        End If
    End Sub

    Private Sub ButtonLihat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLihat.Click
        Lihat_Panel()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cari_PO()
    End Sub

    Public Sub Cari_PO()
        TextPOID.Text = ""
        dsProgram.Clear()
        dsProgramDetail.Clear()

        ' The column aliases fix the column order that Enable_Grid relies on: ID, PAYMENT TYPE,
        ' VALUE, COMPANY, NOTE, STATUS.
        query = "SELECT TipePembayaran_ID 'ID', TipePembayaran 'PAYMENT TYPE', CHARGE 'VALUE', COMPANY, Catatan 'NOTE', StatusAktif 'STATUS' FROM TIPEPEMBAYARAN WHERE Tipepembayaran <> '' "

        If RadioAktif.Checked Then
            query = query & "AND STATUSAKTIF = 1 "
        End If

        If RadioKeluar.Checked Then
            query = query & "AND STATUSAKTIF = 0 "
        End If

        If TextTipeLihat.Text <> "" Then
            query = query & " AND TIpePembayaran LIKE '%' + @TipeLihat + '%' "
        End If

        query = query & "ORDER BY ID "

        Enable_Grid(query)
    End Sub
    Public Sub Enable_Grid(ByVal query As String)
        dsProgram.Clear()
        DataGridTipePembayaranLihat.TableStyles.Clear()
        adapProgram = New SqlDataAdapter(query, myConn)
        adapProgram.SelectCommand.Parameters.AddWithValue("@TipeLihat", TextTipeLihat.Text)
        adapProgram.Fill(dsProgram, ("Table_PO"))
        DataGridTipePembayaranLihat.DataSource = dsProgram
        DataGridTipePembayaranLihat.DataMember = "Table_PO"

        Dim BoundCol3 As DataGridTextBoxColumn
        Dim dgts As DataGridTableStyle = New DataGridTableStyle
        dgts.MappingName = "Table_PO"
        ' Adding a column-less style whose MappingName matches the bound table lets the grid
        ' generate one column style per result column, which is what makes the index-based
        ' settings below work.
        DataGridTipePembayaranLihat.TableStyles.Add(dgts)
        Set_Color_Grid(dgts)

        ' Width 0 hides ID, COMPANY and STATUS while keeping them in the row, so the click handler
        ' can still read the ID from column 0.
        dgts.GridColumnStyles(0).Width = 0
        dgts.GridColumnStyles(1).Width = 170
        dgts.GridColumnStyles(2).Width = 100
        dgts.GridColumnStyles(2).Alignment = HorizontalAlignment.Right
        dgts.GridColumnStyles(3).Width = 0
        dgts.GridColumnStyles(4).Width = 220
        dgts.GridColumnStyles(5).Width = 0

        BoundCol3 = CType(DataGridTipePembayaranLihat.TableStyles(0).GridColumnStyles(2), DataGridTextBoxColumn)
        If BoundCol3 IsNot Nothing Then
            ' Format "n" shows the charge with digit grouping and two decimals, e.g. 1500 displays
            ' as "1,500.00".
            BoundCol3.Format = "n"
        End If
    End Sub

    ''' <summary>
    ''' Reads the row at the current position of the grid's CurrencyManager and copies its hidden ID
    ''' (column 0) into TextPOID, which every list action uses. Exceptions are swallowed, so a click
    ''' with no usable row leaves TextPOID as it was.
    ''' </summary>
    Private Sub DataGridTipePembayaranLihat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridTipePembayaranLihat.Click
        Try
            Dim xmon As CurrencyManager = Me.BindingContext.Item(DataGridTipePembayaranLihat.DataSource, DataGridTipePembayaranLihat.DataMember)
            Dim myDataView As DataView = xmon.List()
            Dim row As DataRow
            row = myDataView.Item(xmon.Position).Row
            TextPOID.Text = row(0).ToString
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only a click on a cell moves the current cell, highlights the whole row and records its ID
    ''' by reusing the Click handler; clicks on headers or empty space are ignored.
    ''' </summary>
    Private Sub DataGridTipePembayaranLihat_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridTipePembayaranLihat.MouseUp
        Dim pnt As Point = New Point(e.X, e.Y)
        Dim hti As System.Windows.Forms.DataGrid.HitTestInfo
        hti = DataGridTipePembayaranLihat.HitTest(pnt)
        If hti.Type = DataGrid.HitTestType.Cell Then
            DataGridTipePembayaranLihat.CurrentCell = New DataGridCell(hti.Row, hti.Column)
            DataGridTipePembayaranLihat.Select(hti.Row)
            DataGridTipePembayaranLihat_Click(sender, e)
        End If

    End Sub

    Private Sub DataGridTipePembayaranLihat_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridTipePembayaranLihat.MouseWheel
        DataGridTipePembayaranLihat.Select()
    End Sub

    Private Sub RadioAktif_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioAktif.CheckedChanged
        If StatusLoad = 1 Then
            Cari_PO()
        End If
    End Sub

    Private Sub RadioKeluar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioKeluar.CheckedChanged
        If StatusLoad = 1 Then
            Cari_PO()
        End If
    End Sub

    Private Sub RadioSemua_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioSemua.CheckedChanged
        If StatusLoad = 1 Then
            Cari_PO()
        End If
    End Sub

    ''' <summary>
    ''' Checks in order that a row is selected, that it still exists and is active, and that it is
    ''' not CASH or FOC, then asks for confirmation. After the update the list reloads, and with the
    ''' Active filter on the row disappears from it.
    ''' </summary>
    Private Sub ButtonNonActive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNonActive.Click
        If IP(TextPOID.Text) = "" Then
            ShowMsgBox("Please select the data")
            Exit Sub
        End If

        query = "SELECT TIPEPEMBAYARAN, Statusaktif FROM TIPEPEMBAYARAN WHERE TIPEPEMBAYARAN_ID = '" & TextPOID.Text & "' "
        SQLCommand(conn, rs, query)

        If rs.EOF Then
            ShowMsgBox("Cannot find payment type")
            Exit Sub
        End If

        ' Field 1 is Statusaktif and field 0 the type name, following the column order of the
        ' SELECT above.
        If rs.Fields(1).Value = 0 Then
            ShowMsgBox("Payment Type already non active")
            Exit Sub
        End If

        If rs.Fields(0).Value = "CASH" Or rs.Fields(0).Value = "FOC" Then
            WarningMsgBox("Payment type can not be de-actived")
            Exit Sub
        End If

        If Not (AskMsgBox("Set " & rs.Fields(0).Value & " to non active ?")) Then
            Exit Sub
        End If

        Try
            query = "UPDATE TIPEPEMBAYARAN SET STATUSAKTIF = 0 WHERE TIPEPEMBAYARAN_ID = '" & IP(TextPOID.Text) & "' "
            conn.Execute((query))

            Cari_PO()
        Catch ex As Exception
            ShowMsgBox("Error while updating data.")
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the deactivate handler, without the protected-name check; any inactive type can be
    ''' reactivated after confirmation.
    ''' </summary>
    Private Sub ButtonActive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonActive.Click
        If IP(TextPOID.Text) = "" Then
            ShowMsgBox("Please select the data")
            Exit Sub
        End If

        query = "SELECT TIPEPEMBAYARAN, STATUSAKTIF FROM TIPEPEMBAYARAN WHERE TIPEPEMBAYARAN_ID = '" & TextPOID.Text & "' "
        SQLCommand(conn, rs, query)

        If rs.EOF Then
            ShowMsgBox("Cannot find payment type")
            Exit Sub
        End If

        If rs.Fields(1).Value = 1 Then
            ShowMsgBox("Payment Type already active")
            Exit Sub
        End If

        If Not (AskMsgBox("Set " & rs.Fields(0).Value & " to active ?")) Then
            Exit Sub
        End If
        Try
            query = "UPDATE TIPEPEMBAYARAN SET STATUSAKTIF = 1 WHERE TIPEPEMBAYARAN_ID = '" & IP(TextPOID.Text) & "' "
            conn.Execute((query))
            Cari_PO()

        Catch ex As Exception
            ShowMsgBox("Error while updating data.")
        End Try
    End Sub

    ''' <summary>
    ''' CASH is blocked from editing; every other selected type is loaded into the entry panel in
    ''' edit mode.
    ''' </summary>
    Private Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click
        If TextPOID.Text = "" Then
            ShowMsgBox("Please select a data")
            Exit Sub
        End If
        Dim rsT As ADODB.Recordset = New ADODB.Recordset

        query = "SELECT TipePembayaran FROM TipePembayaran WHERE TipePembayaran_ID = '" & TextPOID.Text & "'"
        SQLCommand(conn, rsT, query)
        If rsT.Fields(0).Value = "CASH" Then
            WarningMsgBox("Payment type can not be changed")
            Exit Sub
        End If
        Fill_Fields(TextPOID.Text)
    End Sub

    ''' <summary>
    ''' Switches to the entry panel in edit mode and loads record kid into it. Setting CBFOC or
    ''' CBAuto raises their handlers, which clear TextFOC and TextCharge, so the suffix and charge
    ''' are written after each box is set.
    ''' </summary>
    Public Sub Fill_Fields(ByVal kid As String)
        Buat_Panel()

        ButtonMasuk.Visible = False
        ButtonHapus.Visible = False
        ButtonUbahProgram.Visible = True
        ButtonBatal.Visible = True
        LabelEditProgram.Visible = True
        IDtipe = kid

        query = "SELECT * FROM TipePembayaran WHERE TipePembayaran_ID = '" & kid & "'"
        Dim rs99 As ADODB.Recordset = New ADODB.Recordset
        SQLCommand(conn, rs99, query)
        If rs99.EOF Then
            ShowMsgBox("Data not found")
            Exit Sub
        End If

        ' Names starting with "FOC" (any case) are shown as FOC types; Substring(4) skips "FOC "
        ' to recover the suffix, e.g. "FOC STAFF" gives "STAFF". A name that is exactly "FOC"
        ' keeps an empty suffix.
        If IP(rs99.Fields("TipePembayaran").Value).ToString.ToUpper.IndexOf("FOC") = 0 Then
            CBFOC.Checked = True
            TextDepan.Text = "FOC"
            If IP(rs99.Fields("TipePembayaran").Value).ToString <> "FOC" Then
                TextFOC.Text = IP(rs99.Fields("TipePembayaran").Value).ToString.Substring(4)
            End If
            If IP(rs99.Fields("Company").Value) <> "" Then
                CBAuth.Checked = True
            End If
        End If
        ' Written directly after the FOC handling so the stored name is shown as it is, whatever
        ' the suffix handler produced.
        TextTipe.Text = rs99.Fields("TipePembayaran").Value
        ' A nonzero charge marks a value type; Substring(2) drops the "V." prefix, e.g. "V.50"
        ' gives "50".
        If IA(rs99.Fields("Charge").Value) <> 0 Then
            CBAuto.Checked = True
            TextDepan.Text = "V."
            If IP(rs99.Fields("TipePembayaran").Value).ToString <> "V." Then
                TextFOC.Text = IP(rs99.Fields("TipePembayaran").Value).ToString.Substring(2)
            End If
        End If
        TextCharge.Text = rs99.Fields("Charge").Value
        TextCompany.Text = rs99.Fields("Company").Value
        TextNote.Text = rs99.Fields("Catatan").Value

    End Sub

    ''' <summary>
    ''' Requires a selection and a matching ProgramDiscount row with the same ID, then opens the
    ''' entry panel and appends detail rows to the entry grid.
    ''' </summary>
    Private Sub ButtonRepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRepeat.Click
        Dim rsT As ADODB.Recordset = New ADODB.Recordset
        If TextPOID.Text = "" Then
            ShowMsgBox("Please select the data")
            Exit Sub
        End If

        query = "SELECT ProgramDiscount.* FROM ProgramDiscount " & _
           "WHERE ProgramDiscount_ID = '" & TextPOID.Text & "' "
        SQLCommand(conn, rsT, query)

        If rsT.EOF Then
            WarningMsgBox("Data " & TextPOID.Text & " tidak dapat ditemukan")
            Exit Sub
        End If
        ButtonBuat_Click(sender, e)
        Fill_Datagrid_Edit(TextPOID.Text)
    End Sub
    ''' <summary>
    ''' Loads the header into the shared rs and the detail rows into rsT in detail-ID order,
    ''' appending one tCust row per detail. The poid argument is not used; both queries filter on
    ''' TextPOID.
    ''' </summary>
    Public Sub Fill_Datagrid_Edit(ByVal poid As String)
        Dim rsT As ADODB.Recordset = New ADODB.Recordset

        query = "SELECT R.*, NAMA FROM TipePembayaran R LEFT JOIN MASTERBARANG M ON R.MASTERBARANG_ID = M.MASTERBARANG_ID " & _
        "WHERE TipePembayaran_ID = '" & TextPOID.Text & "'"
        SQLCommand(conn, rs, query)

        query = "SELECT R.*, NAMA FROM TipePembayaranDETAIL R LEFT JOIN MASTERBARANG M ON R.MASTERBARANG_ID = M.MASTERBARANG_ID " & _
        "WHERE TipePembayaran_ID = '" & TextPOID.Text & "' ORDER BY TipePembayaranDETAIL_ID "
        SQLCommand(conn, rsT, query)

        While Not rsT.EOF
            Dim row As DataRow
            row = tCust.NewRow
            row("BARANG") = IP(rsT.Fields("NAMA").Value)
            row("TYPE") = IP(rsT.Fields("TYPE").Value)
            row("JUMLAH") = IA(rsT.Fields("JUMLAH").Value)
            row("UNIT") = IP(rsT.Fields("UNIT").Value)
            tCust.Rows.Add(row)
            rsT.Move(1)
        End While
    End Sub

    ''' <summary>
    ''' Deletes the selected type permanently after confirmation, unlike the deactivate handler
    ''' which only clears its status; CASH is refused, then the list reloads.
    ''' </summary>
    Private Sub ButtonDeleteEstimasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteEstimasi.Click
        If IP(TextPOID.Text) = "" Then
            ShowMsgBox("Please select the data")
            Exit Sub
        End If

        query = "SELECT TIPEPEMBAYARAN FROM TIPEPEMBAYARAN WHERE TIPEPEMBAYARAN_ID = '" & TextPOID.Text & "' "
        SQLCommand(conn, rs, query)

        If rs.EOF Then
            ShowMsgBox("Cannot find payment type")
            Exit Sub
        End If

        If rs.Fields(0).Value = "CASH" Then
            WarningMsgBox("Payment type can not be changed")
            Exit Sub
        End If

        If Not (AskMsgBox("Delete Payment Type : " & rs.Fields(0).Value & " ?")) Then
            Exit Sub
        End If

        Try
            query = "DELETE FROM TIPEPEMBAYARAN WHERE TIPEPEMBAYARAN_ID = '" & IP(TextPOID.Text) & "' "
            conn.Execute((query))
            ShowMsgBox("Deleted.")
            Cari_PO()

        Catch ex As Exception
            ShowMsgBox("Error while deleting data.")
        End Try
    End Sub

    ''' <summary>
    ''' Validates and updates the record held in IDtipe. The ID generated into TextNomorTipe is not
    ''' part of the update. On success it leaves edit mode through ButtonBatal_Click, which also
    ''' reloads the list.
    ''' </summary>
    Private Sub ButtonUbahProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUbahProgram.Click
        If Check_Value() Then
            Try
                Dim strCompany As String = ""
                If CBFOC.Checked And CBAuth.Checked Then
                    strCompany = "Authentication"
                End If
                TextNomorTipe.Text = Generate_ID(conn, "TipePembayaran")
                query = "UPDATE TipePembayaran SET " & _
                        "TIPEPEMBAYARAN = '" & IP(TextTipe.Text) & "', " & _
                        "CHARGE = '" & IA(TextCharge.Text) & "', " & _
                        "COMPANY = '" & strCompany & "', " & _
                        "CATATAN = '" & IP(TextNote.Text) & "' " & _
                        "WHERE TipePembayaran_ID = '" & IDtipe & "' "
                conn.Execute((query))

                ButtonBatal_Click(sender, e)
                ShowMsgBox("Data successfully updated")
            Catch ex As Exception
                WarningMsgBox("Error while editing. " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Leaves edit mode: clears the entry fields, hides the edit label and buttons, restores the
    ''' create buttons and returns to the refreshed list.
    ''' </summary>
    Private Sub ButtonBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatal.Click
        Clear_Data()
        LabelEditProgram.Visible = False
        ButtonUbahProgram.Visible = False
        ButtonBatal.Visible = False
        LabelEditProgram.Visible = False

        ButtonMasuk.Visible = True
        ButtonHapus.Visible = True

        Lihat_Panel()
    End Sub
End Class
