''' <summary>
''' Lists cash denomination values from the CASHDENOMINATION table in a grid and lets the user add a
''' value or change an existing value and its active status. Fill_DataGridCashDenomination reloads
''' the grid and resets the edit fields through Clear_Set. It runs on load, on F1, and whenever the
''' search text or the active-only filter changes. Double-clicking a row copies its value into
''' TextValue and TextValueBefore and swaps the add button for the set button, and
''' ButtonSetCash_Click then uses TextValueBefore to find the row. Grid reads go through a
''' SqlDataAdapter on myConn, while existence checks and writes go through the ADODB connection
''' taken from the main form.
''' </summary>
Public Class FormCashDenomination
    Public formMain As FormMain
    Public conn As ADODB.Connection
    Public conn_temp As ADODB.Connection
    Dim rs1 As New ADODB.Recordset
    Dim rs2 As New ADODB.Recordset
    Dim query As String
    Dim ds As New DataSet
    Dim adap As New SqlClient.SqlDataAdapter
    Dim adapHarga, adapGrup, adapMaster, adapConversiBarang As New SqlClient.SqlDataAdapter
    Dim statusLoad As Integer = 0
    Dim keyChange As Boolean
    Public tCust As New DataTable
    Public DataSet As New DataSet
    ''' <summary>
    ''' dsGrup is the grid's data source; each reload clears and refills its single named table.
    ''' </summary>
    Dim dsHarga, dsGrup, dsConversiBarang, dsMaster As New DataSet
    Public Sub New(ByVal frmMain As FormMain)
        formMain = frmMain
        conn = formMain.conn
        conn_temp = formMain.conn_temp
        InitializeComponent()
    End Sub
    Private Sub FormCashDenomination_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call Fill_DataGridCashDenomination()
        statusLoad = 1
    End Sub
    Private Sub Printer_Panel()
        PanelCashDenomination.Visible = True
        Call Fill_DataGridCashDenomination()

    End Sub
    ''' <summary>
    ''' Returns False for every key, so F1 shows the panel and reloads the grid, yet the key still
    ''' goes on to normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ProcessCmdKey = False

        Select Case keyData

            Case Keys.F1
                Call Printer_Panel()
            Case Else
        End Select

    End Function
    ''' <summary>
    ''' Runs on every keystroke in TextValueOut to refilter the grid, then puts focus back in the
    ''' search box.
    ''' </summary>
    Private Sub TextPrinterOut_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextValueOut.TextChanged
        Call Fill_DataGridCashDenomination()
        TextValueOut.Select()
    End Sub
    Sub Fill_DataGridCashDenomination()
        Dim tbl As DataGridTableStyle
        ' Clear_Set runs first, so any row chosen for editing is dropped whenever the grid
        ' reloads.
        Call Clear_Set()
        query = "SELECT DISTINCT VALUE, STATUS AS ACTIVE FROM CASHDENOMINATION WHERE VALUE <> '' "
        If TextValueOut.Text <> "" Then
            ' Each fragment ends with a space so the next one stays separate, e.g. search "5" with
            ' active-only checked ends as "... VALUE <> '' AND Value LIKE '<IA text>%' AND STATUS
            ' = 1 ORDER BY VALUE".
            query = query + "AND Value LIKE '" & IA(TextValueOut.Text) & "%' "
        End If
        If CBAktifCari.Checked Then
            query = query + "AND STATUS = 1 "
        End If
        query = query + "ORDER BY VALUE "
        ' Without these clears, refilled rows would pile up in the same table and a second style
        ' with the same mapping name would be added.
        dsGrup.Clear()
        DataGridCashDenomination.TableStyles.Clear()
        adapGrup = New SqlClient.SqlDataAdapter(query, myConn)
        adapGrup.Fill(dsGrup, "Table_CashDenomination")
        DataGridCashDenomination.DataSource = dsGrup
        DataGridCashDenomination.DataMember = "Table_CashDenomination"
        tbl = New DataGridTableStyle
        tbl.MappingName = "Table_CashDenomination"
        DataGridCashDenomination.TableStyles.Add(tbl)
        Set_Color_Grid(tbl)
        tbl.GridColumnStyles(0).Width = 150
        tbl.GridColumnStyles(0).Alignment = HorizontalAlignment.Right
        ' Width 0 hides ACTIVE while keeping it in the row, where the double-click handler reads
        ' it as drv(1).
        tbl.GridColumnStyles(1).Width = 0
        Dim dc = DirectCast(DataGridCashDenomination.TableStyles(0).GridColumnStyles(0), DataGridTextBoxColumn)
        ' Format "n" shows the value with group separators and two decimals in the current
        ' culture.
        If Not dc Is Nothing Then dc.Format = "n"

    End Sub
    Private Sub DataGridCashDenomination_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridCashDenomination.MouseWheel
        DataGridCashDenomination.Select()
    End Sub
    ''' <summary>
    ''' Setting CurrentCell moves the CurrencyManager position, which the double-click handler reads
    ''' to find the chosen row.
    ''' </summary>
    Private Sub DataGridCashDenomination_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridCashDenomination.MouseUp
        Dim hti As DataGrid.HitTestInfo = DataGridCashDenomination.HitTest(New Point(e.X, e.Y))
        If hti.Type = DataGrid.HitTestType.Cell Then
            DataGridCashDenomination.CurrentCell = New DataGridCell(hti.Row, hti.Column)
            DataGridCashDenomination.Select(hti.Row)
        End If

    End Sub
    Private Sub DataGridCashDenomination_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridCashDenomination.DoubleClick
        Try
            ' Any failure here, such as an empty grid with no current row, ends in the message
            ' below.
            Dim cm As CurrencyManager = DirectCast(Me.BindingContext(DataGridCashDenomination.DataSource, DataGridCashDenomination.DataMember), CurrencyManager)
            Dim dv As DataView = DirectCast(cm.List, DataView)
            Dim drv As DataRow = dv(cm.Position).Row
            TextValue.Text = Angka(IA(drv(0).ToString))
            TextValueBefore.Text = Angka(IA(drv(0).ToString))
            CBAktif.CheckState = IA(drv(1))

            ButtonTambahCash.Visible = False
            ButtonSetCash.Visible = True
        Catch ex As Exception
            ShowMsgBox("Value cannot be empty")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to add mode: empty value fields, active checked, add button shown.
    ''' </summary>
    Private Sub Clear_Set()
        TextValue.Text = ""
        TextValueBefore.Text = ""
        CBAktif.Checked = True
        ButtonTambahCash.Visible = True
        ButtonSetCash.Visible = False
    End Sub
    Private Sub ButtonTambahCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTambahCash.Click
        If TextValue.Text = "" Then
            ShowMsgBox("Value cannot be empty")
            Exit Sub
        End If
        query = "select * from CASHDENOMINATION where VALUE = " & NumberLiteral(TextValue.Text) & " "
        Call SQLCommand(conn, rs1, query)
        ' A matching row means the value exists, so nothing is inserted.
        If Not rs1.EOF Then
            ShowMsgBox("Value is already exist")
            Exit Sub
        End If
        ' Values are positional, so this relies on the table's columns being ID, value, status in
        ' that order.
        query = "INSERT INTO CASHDENOMINATION VALUES (" & Generate_DetailID(conn, "CASHDENOMINATION") & "," & NumberLiteral(TextValue.Text) & "," & IA(CBAktif.CheckState) & ")"
        conn.Execute(query)
        ShowMsgBox("Data are successfully added")
        Dim cm As CurrencyManager = DirectCast(Me.BindingContext(DataGridCashDenomination.DataSource, DataGridCashDenomination.DataMember), CurrencyManager)
        ' The position is read before the reload because the refill rebinds the grid.
        Dim iPosition As Integer = cm.Position
        Call Fill_DataGridCashDenomination()
        DataGridCashDenomination.ScrollToRow(iPosition)
        Call Clear_Set()

    End Sub
    Private Sub ButtonBatalCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatalCash.Click
        Call Clear_Set()
        ButtonTambahCash.Visible = True
        ButtonSetCash.Visible = False

    End Sub

    ''' <summary>
    ''' If the entered value already exists, only that row's status changes. Otherwise the row
    ''' holding TextValueBefore gets the new value. E.g. editing 50000 to 75000 with no 75000 row
    ''' gives UPDATE ... SET VALUE=75000 ... WHERE VALUE = 50000. If 75000 exists, the 50000 row
    ''' stays untouched.
    ''' </summary>
    Private Sub ButtonSetCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetCash.Click
        ' These locals shadow the class fields of the same names within this handler.
        Dim rs1 As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset
        If TextValue.Text = "" Then
            ShowMsgBox("Value cannot be empty")
            Exit Sub
        End If
        query = "select VALUE from CASHDENOMINATION where VALUE = " & NumberLiteral(TextValue.Text) & " "
        Call SQLCommand(conn, rs2, query)
        If Not rs2.EOF Then
            query = "UPDATE CASHDENOMINATION SET STATUS= " & IA(CBAktif.CheckState) & "  WHERE Value = " & NumberLiteral(TextValue.Text) & " "
            conn.Execute(query)
            ShowMsgBox("Data is updated")
        Else
            query = "UPDATE CASHDENOMINATION SET VALUE= " & NumberLiteral(TextValue.Text) & ", STATUS= " & IA(CBAktif.CheckState) & "  WHERE VALUE = " & NumberLiteral(TextValueBefore.Text) & " "
            conn.Execute(query)
            ShowMsgBox("Data is updated")
        End If
        rs2.Close()
        Call Clear_Set()
        ButtonTambahCash.Visible = True
        ButtonSetCash.Visible = False
        Dim cm As CurrencyManager = DirectCast(Me.BindingContext(DataGridCashDenomination.DataSource, DataGridCashDenomination.DataMember), CurrencyManager)
        Dim iPosition As Integer = cm.Position
        Call Fill_DataGridCashDenomination()
        DataGridCashDenomination.ScrollToRow(iPosition)
    End Sub

    ''' <summary>
    ''' Parses the IA result with the invariant culture and Float style, then prints it back
    ''' invariantly, so the SQL literal always uses "." as the decimal point, e.g. " 12.5 " becomes
    ''' "12.5". Text that does not parse throws FormatException, which is not caught here.
    ''' </summary>
    Private Function NumberLiteral(ByVal text As String) As String
        Dim number As Decimal = Decimal.Parse(CStr(IA(text)), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture)
        Return number.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub CBAktifCari_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBAktifCari.CheckedChanged
        Fill_DataGridCashDenomination()
        CBAktifCari.Select()

    End Sub
    ''' <summary>
    ''' Enter moves focus to the next control in tab order instead of staying in the value box.
    ''' </summary>
    Private Sub nametxt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextValue.KeyDown
        If e.KeyCode = Keys.Enter Then
            SelectNextControl(ActiveControl, True, True, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Numeric text without a "." is rewritten with no decimals and group separators, e.g. "50000"
    ''' shows as "50,000" where the culture groups with commas. The caret is moved to the end
    ''' because replacing Text resets it.
    ''' </summary>
    Private Sub TextValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextValue.TextChanged
        Dim isi_indexOf As Double
        If IsNumeric(TextValue.Text) = True And TextValue.Text <> "" Then
            isi_indexOf = TextValue.Text.IndexOf(".")
            If isi_indexOf < 0 Then
                TextValue.Text = FormatNumber(TextValue.Text, 0, , , True)
                TextValue.SelectionStart = Len(TextValue.Text)
            End If
        End If
    End Sub

End Class
